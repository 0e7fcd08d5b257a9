Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_opremaRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCenaNull() As Boolean
            Return Me.IsNull(Me.tablepl_oprema.CenaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCenaNull()
            Me(Me.tablepl_oprema.CenaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumProcenkaNull() As Boolean
            Return Me.IsNull(Me.tablepl_oprema.DatumProcenkaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumProcenkaNull()
            Me(Me.tablepl_oprema.DatumProcenkaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeNull() As Boolean
            Return Me.IsNull(Me.tablepl_oprema.ImeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeNull()
            Me(Me.tablepl_oprema.ImeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumPredavanjeNull() As Boolean
            Return Me.IsNull(Me.tablepl_oprema.DatumPredavanjeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumPredavanjeNull()
            Me(Me.tablepl_oprema.DatumPredavanjeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_DosieVrabotenRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_DosieVraboten As pl_DosieVrabotenDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_DosieVraboten = CType(Me.Table,pl_DosieVrabotenDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_rabot() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_DosieVraboten.Sif_rabotColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_rabot' in table 'pl_DosieVraboten' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DosieVraboten.Sif_rabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_DosieVraboten.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_DosieVraboten' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DosieVraboten.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Datum() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_DosieVraboten.DatumColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Datum' in table 'pl_DosieVraboten' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DosieVraboten.DatumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Opis() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_DosieVraboten.OpisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Opis' in table 'pl_DosieVraboten' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DosieVraboten.OpisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Podatoci() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_DosieVraboten.PodatociColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Podatoci' in table 'pl_DosieVraboten' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DosieVraboten.PodatociColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_rabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_DosieVraboten.Sif_rabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_rabotNull()
            Me(Me.tablepl_DosieVraboten.Sif_rabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_DosieVraboten.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_DosieVraboten.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumNull() As Boolean
            Return Me.IsNull(Me.tablepl_DosieVraboten.DatumColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumNull()
            Me(Me.tablepl_DosieVraboten.DatumColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpisNull() As Boolean
            Return Me.IsNull(Me.tablepl_DosieVraboten.OpisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpisNull()
            Me(Me.tablepl_DosieVraboten.OpisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPodatociNull() As Boolean
            Return Me.IsNull(Me.tablepl_DosieVraboten.PodatociColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPodatociNull()
            Me(Me.tablepl_DosieVraboten.PodatociColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_SpisokOdredeniZarabRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_SpisokOdredeniZarab As pl_SpisokOdredeniZarabDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_SpisokOdredeniZarab = CType(Me.Table,pl_SpisokOdredeniZarabDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Rab() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokOdredeniZarab.Sifra_RabColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Rab' in table 'pl_SpisokOdredeniZarab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokOdredeniZarab.Sifra_RabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokOdredeniZarab.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_SpisokOdredeniZarab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokOdredeniZarab.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Zarab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokOdredeniZarab.Ime_ZarabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Zarab' in table 'pl_SpisokOdredeniZarab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokOdredeniZarab.Ime_ZarabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeFirma() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokOdredeniZarab.ImeFirmaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeFirma' in table 'pl_SpisokOdredeniZarab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokOdredeniZarab.ImeFirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokOdredeniZarab.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_SpisokOdredeniZarab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokOdredeniZarab.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sati() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokOdredeniZarab.SatiColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sati' in table 'pl_SpisokOdredeniZarab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokOdredeniZarab.SatiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokOdredeniZarab.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_SpisokOdredeniZarab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokOdredeniZarab.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Bruto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokOdredeniZarab.Izn_BrutoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Bruto' in table 'pl_SpisokOdredeniZarab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokOdredeniZarab.Izn_BrutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_OE() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokOdredeniZarab.Sifra_OEColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_OE' in table 'pl_SpisokOdredeniZarab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokOdredeniZarab.Sifra_OEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Zarab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokOdredeniZarab.Sif_ZarabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Zarab' in table 'pl_SpisokOdredeniZarab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokOdredeniZarab.Sif_ZarabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_RabNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokOdredeniZarab.Sifra_RabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_RabNull()
            Me(Me.tablepl_SpisokOdredeniZarab.Sifra_RabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokOdredeniZarab.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_SpisokOdredeniZarab.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_ZarabNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokOdredeniZarab.Ime_ZarabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_ZarabNull()
            Me(Me.tablepl_SpisokOdredeniZarab.Ime_ZarabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeFirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokOdredeniZarab.ImeFirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeFirmaNull()
            Me(Me.tablepl_SpisokOdredeniZarab.ImeFirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokOdredeniZarab.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_SpisokOdredeniZarab.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSatiNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokOdredeniZarab.SatiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSatiNull()
            Me(Me.tablepl_SpisokOdredeniZarab.SatiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokOdredeniZarab.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_SpisokOdredeniZarab.IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_BrutoNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokOdredeniZarab.Izn_BrutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_BrutoNull()
            Me(Me.tablepl_SpisokOdredeniZarab.Izn_BrutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_OENull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokOdredeniZarab.Sifra_OEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_OENull()
            Me(Me.tablepl_SpisokOdredeniZarab.Sifra_OEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_ZarabNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokOdredeniZarab.Sif_ZarabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_ZarabNull()
            Me(Me.tablepl_SpisokOdredeniZarab.Sif_ZarabColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_KartVrabRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_KartVrab As pl_KartVrabDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_KartVrab = CType(Me.Table,pl_KartVrabDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Firma() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartVrab.Sifra_FirmaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Firma' in table 'pl_KartVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartVrab.Sifra_FirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeFirma() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartVrab.ImeFirmaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeFirma' in table 'pl_KartVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartVrab.ImeFirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Rabot() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartVrab.Sif_RabotColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_KartVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartVrab.Sif_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartVrab.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_KartVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartVrab.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Godina() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartVrab.GodinaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Godina' in table 'pl_KartVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartVrab.GodinaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Zarab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartVrab.Sif_ZarabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Zarab' in table 'pl_KartVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartVrab.Sif_ZarabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Zarab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartVrab.Ime_ZarabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Zarab' in table 'pl_KartVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartVrab.Ime_ZarabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Oe() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartVrab.Sifra_OeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Oe' in table 'pl_KartVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartVrab.Sifra_OeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeOrg() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartVrab.ImeOrgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeOrg' in table 'pl_KartVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartVrab.ImeOrgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sati() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartVrab.SatiColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sati' in table 'pl_KartVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartVrab.SatiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartVrab.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_KartVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartVrab.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Procent() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartVrab.ProcentColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Procent' in table 'pl_KartVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartVrab.ProcentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property KolonaVoKartica() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartVrab.KolonaVoKarticaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KolonaVoKartica' in table 'pl_KartVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartVrab.KolonaVoKarticaColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
