Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_KartPlataRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_KartPlata As pl_KartPlataDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_KartPlata = CType(Me.Table,pl_KartPlataDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Firma() As Long
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartPlata.Sifra_FirmaColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Firma' in table 'pl_KartPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartPlata.Sifra_FirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeFirma() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartPlata.ImeFirmaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeFirma' in table 'pl_KartPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartPlata.ImeFirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Rabot() As Long
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartPlata.Sif_RabotColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_KartPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartPlata.Sif_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartPlata.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_KartPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartPlata.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Godina() As Long
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartPlata.GodinaColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Godina' in table 'pl_KartPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartPlata.GodinaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mesec() As Long
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartPlata.MesecColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mesec' in table 'pl_KartPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartPlata.MesecColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Zarab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartPlata.Sif_ZarabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Zarab' in table 'pl_KartPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartPlata.Sif_ZarabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Zarab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartPlata.Ime_ZarabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Zarab' in table 'pl_KartPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartPlata.Ime_ZarabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Oe() As Long
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartPlata.Sifra_OeColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Oe' in table 'pl_KartPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartPlata.Sifra_OeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeOrg() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartPlata.ImeOrgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeOrg' in table 'pl_KartPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartPlata.ImeOrgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sati() As Long
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartPlata.SatiColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sati' in table 'pl_KartPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartPlata.SatiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartPlata.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_KartPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartPlata.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Bodovi() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartPlata.BodoviColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Bodovi' in table 'pl_KartPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartPlata.BodoviColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Procent() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartPlata.ProcentColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Procent' in table 'pl_KartPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartPlata.ProcentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Valuta() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartPlata.ValutaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Valuta' in table 'pl_KartPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartPlata.ValutaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property KolonaVoKartica() As Long
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartPlata.KolonaVoKarticaColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KolonaVoKartica' in table 'pl_KartPlata' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartPlata.KolonaVoKarticaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_FirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartPlata.Sifra_FirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_FirmaNull()
            Me(Me.tablepl_KartPlata.Sifra_FirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeFirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartPlata.ImeFirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeFirmaNull()
            Me(Me.tablepl_KartPlata.ImeFirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartPlata.Sif_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_RabotNull()
            Me(Me.tablepl_KartPlata.Sif_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartPlata.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_KartPlata.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodinaNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartPlata.GodinaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodinaNull()
            Me(Me.tablepl_KartPlata.GodinaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMesecNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartPlata.MesecColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMesecNull()
            Me(Me.tablepl_KartPlata.MesecColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_ZarabNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartPlata.Sif_ZarabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_ZarabNull()
            Me(Me.tablepl_KartPlata.Sif_ZarabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_ZarabNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartPlata.Ime_ZarabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_ZarabNull()
            Me(Me.tablepl_KartPlata.Ime_ZarabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_OeNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartPlata.Sifra_OeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_OeNull()
            Me(Me.tablepl_KartPlata.Sifra_OeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeOrgNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartPlata.ImeOrgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeOrgNull()
            Me(Me.tablepl_KartPlata.ImeOrgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSatiNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartPlata.SatiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSatiNull()
            Me(Me.tablepl_KartPlata.SatiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartPlata.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_KartPlata.IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBodoviNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartPlata.BodoviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBodoviNull()
            Me(Me.tablepl_KartPlata.BodoviColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProcentNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartPlata.ProcentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProcentNull()
            Me(Me.tablepl_KartPlata.ProcentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValutaNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartPlata.ValutaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValutaNull()
            Me(Me.tablepl_KartPlata.ValutaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKolonaVoKarticaNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartPlata.KolonaVoKarticaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKolonaVoKarticaNull()
            Me(Me.tablepl_KartPlata.KolonaVoKarticaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_Rekapitular_DanPridRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_Rekapitular_DanPrid As pl_Rekapitular_DanPridDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_Rekapitular_DanPrid = CType(Me.Table,pl_Rekapitular_DanPridDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Firma() As Long
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekapitular_DanPrid.Sifra_FirmaColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Firma' in table 'pl_Rekapitular_DanPrid' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekapitular_DanPrid.Sifra_FirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Opst() As Long
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekapitular_DanPrid.Sif_OpstColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Opst' in table 'pl_Rekapitular_DanPrid' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekapitular_DanPrid.Sif_OpstColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekapitular_DanPrid.SifraColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra' in table 'pl_Rekapitular_DanPrid' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekapitular_DanPrid.SifraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Opis() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekapitular_DanPrid.OpisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Opis' in table 'pl_Rekapitular_DanPrid' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekapitular_DanPrid.OpisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Stapka() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekapitular_DanPrid.StapkaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Stapka' in table 'pl_Rekapitular_DanPrid' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekapitular_DanPrid.StapkaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekapitular_DanPrid.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_Rekapitular_DanPrid' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekapitular_DanPrid.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekapitular_DanPrid.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_Rekapitular_DanPrid' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekapitular_DanPrid.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_FirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekapitular_DanPrid.Sifra_FirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_FirmaNull()
            Me(Me.tablepl_Rekapitular_DanPrid.Sifra_FirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_OpstNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekapitular_DanPrid.Sif_OpstColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_OpstNull()
            Me(Me.tablepl_Rekapitular_DanPrid.Sif_OpstColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifraNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekapitular_DanPrid.SifraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifraNull()
            Me(Me.tablepl_Rekapitular_DanPrid.SifraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpisNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekapitular_DanPrid.OpisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpisNull()
            Me(Me.tablepl_Rekapitular_DanPrid.OpisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStapkaNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekapitular_DanPrid.StapkaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStapkaNull()
            Me(Me.tablepl_Rekapitular_DanPrid.StapkaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekapitular_DanPrid.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_Rekapitular_DanPrid.IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekapitular_DanPrid.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_Rekapitular_DanPrid.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_Pregled_OtsustvaRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_Pregled_Otsustva As pl_Pregled_OtsustvaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_Pregled_Otsustva = CType(Me.Table,pl_Pregled_OtsustvaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Rab() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_Pregled_Otsustva.Sifra_RabColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Rab' in table 'pl_Pregled_Otsustva' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Pregled_Otsustva.Sifra_RabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Pregled_Otsustva.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_Pregled_Otsustva' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Pregled_Otsustva.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Datum_Od() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_Pregled_Otsustva.Datum_OdColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Datum_Od' in table 'pl_Pregled_Otsustva' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Pregled_Otsustva.Datum_OdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Datum_Do() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_Pregled_Otsustva.Datum_DoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Datum_Do' in table 'pl_Pregled_Otsustva' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Pregled_Otsustva.Datum_DoColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
