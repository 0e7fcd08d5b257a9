Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_rekapDrIsplatiRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapDrIsplati.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_rekapDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapDrIsplati.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_PD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapDrIsplati.Izn_PDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_PD' in table 'pl_rekapDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapDrIsplati.Izn_PDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapDrIsplati.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_rekapDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapDrIsplati.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos_Neto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapDrIsplati.Iznos_NetoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos_Neto' in table 'pl_rekapDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapDrIsplati.Iznos_NetoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeBanka() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapDrIsplati.ImeBankaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeBanka' in table 'pl_rekapDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapDrIsplati.ImeBankaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vid_Isplata() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapDrIsplati.Vid_IsplataColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vid_Isplata' in table 'pl_rekapDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapDrIsplati.Vid_IsplataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Dan_Osl() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapDrIsplati.Dan_OslColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Dan_Osl' in table 'pl_rekapDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapDrIsplati.Dan_OslColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Datum() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapDrIsplati.DatumColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Datum' in table 'pl_rekapDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapDrIsplati.DatumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sto() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapDrIsplati.StoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sto' in table 'pl_rekapDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapDrIsplati.StoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Opis() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapDrIsplati.OpisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Opis' in table 'pl_rekapDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapDrIsplati.OpisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_FirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapDrIsplati.Sifra_FirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_FirmaNull()
            Me(Me.tablepl_rekapDrIsplati.Sifra_FirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_rabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapDrIsplati.Sif_rabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_rabotNull()
            Me(Me.tablepl_rekapDrIsplati.Sif_rabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapDrIsplati.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_rekapDrIsplati.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_IsplataNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapDrIsplati.Sif_IsplataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_IsplataNull()
            Me(Me.tablepl_rekapDrIsplati.Sif_IsplataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapDrIsplati.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_rekapDrIsplati.IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_PDNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapDrIsplati.Izn_PDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_PDNull()
            Me(Me.tablepl_rekapDrIsplati.Izn_PDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapDrIsplati.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_rekapDrIsplati.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznos_NetoNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapDrIsplati.Iznos_NetoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznos_NetoNull()
            Me(Me.tablepl_rekapDrIsplati.Iznos_NetoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeBankaNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapDrIsplati.ImeBankaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeBankaNull()
            Me(Me.tablepl_rekapDrIsplati.ImeBankaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVid_IsplataNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapDrIsplati.Vid_IsplataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVid_IsplataNull()
            Me(Me.tablepl_rekapDrIsplati.Vid_IsplataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDan_OslNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapDrIsplati.Dan_OslColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDan_OslNull()
            Me(Me.tablepl_rekapDrIsplati.Dan_OslColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapDrIsplati.DatumColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumNull()
            Me(Me.tablepl_rekapDrIsplati.DatumColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStoNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapDrIsplati.StoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStoNull()
            Me(Me.tablepl_rekapDrIsplati.StoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpisNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapDrIsplati.OpisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpisNull()
            Me(Me.tablepl_rekapDrIsplati.OpisColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_PregZdravpreglRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_PregZdravpregl As pl_PregZdravpreglDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_PregZdravpregl = CType(Me.Table,pl_PregZdravpreglDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_rabot() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregZdravpregl.Sif_rabotColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_rabot' in table 'pl_PregZdravpregl' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregZdravpregl.Sif_rabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregZdravpregl.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_PregZdravpregl' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregZdravpregl.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Datum() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregZdravpregl.DatumColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Datum' in table 'pl_PregZdravpregl' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregZdravpregl.DatumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Tip_Pregl() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregZdravpregl.Tip_PreglColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Tip_Pregl' in table 'pl_PregZdravpregl' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregZdravpregl.Tip_PreglColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rezultat_Tip() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregZdravpregl.Rezultat_TipColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Rezultat_Tip' in table 'pl_PregZdravpregl' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregZdravpregl.Rezultat_TipColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Firma() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregZdravpregl.Sifra_FirmaColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Firma' in table 'pl_PregZdravpregl' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregZdravpregl.Sifra_FirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeFirma() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregZdravpregl.ImeFirmaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeFirma' in table 'pl_PregZdravpregl' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregZdravpregl.ImeFirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rezultat_Opis() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregZdravpregl.Rezultat_OpisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Rezultat_Opis' in table 'pl_PregZdravpregl' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregZdravpregl.Rezultat_OpisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeOrg() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregZdravpregl.ImeOrgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeOrg' in table 'pl_PregZdravpregl' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregZdravpregl.ImeOrgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_rabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregZdravpregl.Sif_rabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_rabotNull()
            Me(Me.tablepl_PregZdravpregl.Sif_rabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregZdravpregl.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_PregZdravpregl.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregZdravpregl.DatumColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumNull()
            Me(Me.tablepl_PregZdravpregl.DatumColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTip_PreglNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregZdravpregl.Tip_PreglColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTip_PreglNull()
            Me(Me.tablepl_PregZdravpregl.Tip_PreglColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRezultat_TipNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregZdravpregl.Rezultat_TipColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRezultat_TipNull()
            Me(Me.tablepl_PregZdravpregl.Rezultat_TipColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_FirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregZdravpregl.Sifra_FirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_FirmaNull()
            Me(Me.tablepl_PregZdravpregl.Sifra_FirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeFirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregZdravpregl.ImeFirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeFirmaNull()
            Me(Me.tablepl_PregZdravpregl.ImeFirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRezultat_OpisNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregZdravpregl.Rezultat_OpisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRezultat_OpisNull()
            Me(Me.tablepl_PregZdravpregl.Rezultat_OpisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeOrgNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregZdravpregl.ImeOrgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeOrgNull()
            Me(Me.tablepl_PregZdravpregl.ImeOrgColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_ObukiVrabRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_ObukiVrab As pl_ObukiVrabDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_ObukiVrab = CType(Me.Table,pl_ObukiVrabDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObukiVrab.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_ObukiVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObukiVrab.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeFirma() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObukiVrab.ImeFirmaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeFirma' in table 'pl_ObukiVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObukiVrab.ImeFirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ocena() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObukiVrab.OcenaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ocena' in table 'pl_ObukiVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObukiVrab.OcenaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Obuka() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObukiVrab.Sif_ObukaColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Obuka' in table 'pl_ObukiVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObukiVrab.Sif_ObukaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Obuka() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObukiVrab.Ime_ObukaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Obuka' in table 'pl_ObukiVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObukiVrab.Ime_ObukaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Tip_Obuka() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObukiVrab.Tip_ObukaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Tip_Obuka' in table 'pl_ObukiVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObukiVrab.Tip_ObukaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Datum_Od() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObukiVrab.Datum_OdColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Datum_Od' in table 'pl_ObukiVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObukiVrab.Datum_OdColumn) = value
            End Set
        End Property
    End Class
    
End Class
