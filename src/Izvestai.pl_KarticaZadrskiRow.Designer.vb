Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_KartVrabRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeKolonaKV() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartVrab.ImeKolonaKVColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeKolonaKV' in table 'pl_KartVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartVrab.ImeKolonaKVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Bruto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartVrab.Izn_BrutoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Bruto' in table 'pl_KartVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartVrab.Izn_BrutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mesec() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartVrab.MesecColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mesec' in table 'pl_KartVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartVrab.MesecColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mat_Br() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartVrab.Mat_BrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mat_Br' in table 'pl_KartVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartVrab.Mat_BrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_FirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartVrab.Sifra_FirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_FirmaNull()
            Me(Me.tablepl_KartVrab.Sifra_FirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeFirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartVrab.ImeFirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeFirmaNull()
            Me(Me.tablepl_KartVrab.ImeFirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartVrab.Sif_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_RabotNull()
            Me(Me.tablepl_KartVrab.Sif_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartVrab.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_KartVrab.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodinaNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartVrab.GodinaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodinaNull()
            Me(Me.tablepl_KartVrab.GodinaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_ZarabNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartVrab.Sif_ZarabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_ZarabNull()
            Me(Me.tablepl_KartVrab.Sif_ZarabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_ZarabNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartVrab.Ime_ZarabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_ZarabNull()
            Me(Me.tablepl_KartVrab.Ime_ZarabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_OeNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartVrab.Sifra_OeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_OeNull()
            Me(Me.tablepl_KartVrab.Sifra_OeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeOrgNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartVrab.ImeOrgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeOrgNull()
            Me(Me.tablepl_KartVrab.ImeOrgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSatiNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartVrab.SatiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSatiNull()
            Me(Me.tablepl_KartVrab.SatiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartVrab.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_KartVrab.IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProcentNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartVrab.ProcentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProcentNull()
            Me(Me.tablepl_KartVrab.ProcentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKolonaVoKarticaNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartVrab.KolonaVoKarticaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKolonaVoKarticaNull()
            Me(Me.tablepl_KartVrab.KolonaVoKarticaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeKolonaKVNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartVrab.ImeKolonaKVColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeKolonaKVNull()
            Me(Me.tablepl_KartVrab.ImeKolonaKVColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_BrutoNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartVrab.Izn_BrutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_BrutoNull()
            Me(Me.tablepl_KartVrab.Izn_BrutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMesecNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartVrab.MesecColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMesecNull()
            Me(Me.tablepl_KartVrab.MesecColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMat_BrNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartVrab.Mat_BrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMat_BrNull()
            Me(Me.tablepl_KartVrab.Mat_BrColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_KarticaZadrskiRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_KarticaZadrski As pl_KarticaZadrskiDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_KarticaZadrski = CType(Me.Table,pl_KarticaZadrskiDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Rabot() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_KarticaZadrski.Sif_RabotColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_KarticaZadrski' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KarticaZadrski.Sif_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KarticaZadrski.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_KarticaZadrski' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KarticaZadrski.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeFirma() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KarticaZadrski.ImeFirmaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeFirma' in table 'pl_KarticaZadrski' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KarticaZadrski.ImeFirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Primatel() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KarticaZadrski.Sif_PrimatelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Primatel' in table 'pl_KarticaZadrski' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KarticaZadrski.Sif_PrimatelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vk_Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_KarticaZadrski.Vk_IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vk_Iznos' in table 'pl_KarticaZadrski' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KarticaZadrski.Vk_IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prva_rata() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_KarticaZadrski.Prva_rataColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Prva_rata' in table 'pl_KarticaZadrski' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KarticaZadrski.Prva_rataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mes_rata() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_KarticaZadrski.Mes_rataColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mes_rata' in table 'pl_KarticaZadrski' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KarticaZadrski.Mes_rataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Poc_Mesec() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KarticaZadrski.Poc_MesecColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Poc_Mesec' in table 'pl_KarticaZadrski' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KarticaZadrski.Poc_MesecColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Kr_Mesec() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KarticaZadrski.Kr_MesecColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Kr_Mesec' in table 'pl_KarticaZadrski' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KarticaZadrski.Kr_MesecColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Zadr() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KarticaZadrski.Ime_ZadrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Zadr' in table 'pl_KarticaZadrski' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KarticaZadrski.Ime_ZadrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_KarticaZadrski.Sif_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_RabotNull()
            Me(Me.tablepl_KarticaZadrski.Sif_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_KarticaZadrski.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_KarticaZadrski.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeFirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_KarticaZadrski.ImeFirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeFirmaNull()
            Me(Me.tablepl_KarticaZadrski.ImeFirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_PrimatelNull() As Boolean
            Return Me.IsNull(Me.tablepl_KarticaZadrski.Sif_PrimatelColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_PrimatelNull()
            Me(Me.tablepl_KarticaZadrski.Sif_PrimatelColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVk_IznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_KarticaZadrski.Vk_IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVk_IznosNull()
            Me(Me.tablepl_KarticaZadrski.Vk_IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrva_rataNull() As Boolean
            Return Me.IsNull(Me.tablepl_KarticaZadrski.Prva_rataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrva_rataNull()
            Me(Me.tablepl_KarticaZadrski.Prva_rataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMes_rataNull() As Boolean
            Return Me.IsNull(Me.tablepl_KarticaZadrski.Mes_rataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMes_rataNull()
            Me(Me.tablepl_KarticaZadrski.Mes_rataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPoc_MesecNull() As Boolean
            Return Me.IsNull(Me.tablepl_KarticaZadrski.Poc_MesecColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPoc_MesecNull()
            Me(Me.tablepl_KarticaZadrski.Poc_MesecColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKr_MesecNull() As Boolean
            Return Me.IsNull(Me.tablepl_KarticaZadrski.Kr_MesecColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKr_MesecNull()
            Me(Me.tablepl_KarticaZadrski.Kr_MesecColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_ZadrNull() As Boolean
            Return Me.IsNull(Me.tablepl_KarticaZadrski.Ime_ZadrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_ZadrNull()
            Me(Me.tablepl_KarticaZadrski.Ime_ZadrColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_PrimVrabRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_PrimVrab As pl_PrimVrabDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_PrimVrab = CType(Me.Table,pl_PrimVrabDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Firma() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PrimVrab.Sifra_FirmaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Firma' in table 'pl_PrimVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PrimVrab.Sifra_FirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeFirma() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PrimVrab.ImeFirmaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeFirma' in table 'pl_PrimVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PrimVrab.ImeFirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Rabot() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_PrimVrab.Sif_RabotColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_PrimVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PrimVrab.Sif_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PrimVrab.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_PrimVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PrimVrab.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PrimVrab.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_PrimVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PrimVrab.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Zarab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PrimVrab.Sif_ZarabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Zarab' in table 'pl_PrimVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PrimVrab.Sif_ZarabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Zarab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PrimVrab.Ime_ZarabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Zarab' in table 'pl_PrimVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PrimVrab.Ime_ZarabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Oe() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PrimVrab.Sifra_OeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Oe' in table 'pl_PrimVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PrimVrab.Sifra_OeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeOrg() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PrimVrab.ImeOrgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeOrg' in table 'pl_PrimVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PrimVrab.ImeOrgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sati() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_PrimVrab.SatiColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sati' in table 'pl_PrimVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PrimVrab.SatiColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
