Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_RekapZadrskiRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapZadrski.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_RekapZadrski' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapZadrski.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_zadr() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapZadrski.Ime_zadrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_zadr' in table 'pl_RekapZadrski' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapZadrski.Ime_zadrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifraNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapZadrski.SifraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifraNull()
            Me(Me.tablepl_RekapZadrski.SifraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapZadrski.ImeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeNull()
            Me(Me.tablepl_RekapZadrski.ImeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrezimeNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapZadrski.PrezimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrezimeNull()
            Me(Me.tablepl_RekapZadrski.PrezimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeKupNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapZadrski.ImeKupColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeKupNull()
            Me(Me.tablepl_RekapZadrski.ImeKupColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapZadrski.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_RekapZadrski.IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapZadrski.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_RekapZadrski.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_zadrNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapZadrski.Ime_zadrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_zadrNull()
            Me(Me.tablepl_RekapZadrski.Ime_zadrColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_RekapPlataRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_RekapPlata As pl_RekapPlataDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_RekapPlata = CType(Me.Table,pl_RekapPlataDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sto() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlata.StoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sto' in table 'pl_RekapPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlata.StoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlata.SifraColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra' in table 'pl_RekapPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlata.SifraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Naziv() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlata.NazivColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Naziv' in table 'pl_RekapPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlata.NazivColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Procent() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlata.ProcentColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Procent' in table 'pl_RekapPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlata.ProcentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sati() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlata.SatiColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sati' in table 'pl_RekapPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlata.SatiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlata.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_RekapPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlata.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlata.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_RekapPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlata.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlata.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_RekapPlata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlata.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStoNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlata.StoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStoNull()
            Me(Me.tablepl_RekapPlata.StoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifraNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlata.SifraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifraNull()
            Me(Me.tablepl_RekapPlata.SifraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazivNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlata.NazivColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazivNull()
            Me(Me.tablepl_RekapPlata.NazivColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProcentNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlata.ProcentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProcentNull()
            Me(Me.tablepl_RekapPlata.ProcentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSatiNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlata.SatiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSatiNull()
            Me(Me.tablepl_RekapPlata.SatiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlata.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_RekapPlata.IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlata.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_RekapPlata.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlata.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_RekapPlata.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_SpisokFZORow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_SpisokFZO As pl_SpisokFZODataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_SpisokFZO = CType(Me.Table,pl_SpisokFZODataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property rbr() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.rbrColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'rbr' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.rbrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Rabot() As Long
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.Sif_RabotColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.Sif_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrezimeIme() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.PrezimeImeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrezimeIme' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.PrezimeImeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mat_Br() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.Mat_BrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mat_Br' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.Mat_BrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R_Dena() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.R_DenaColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R_Dena' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.R_DenaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R_Sati() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.R_SatiColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R_Sati' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.R_SatiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R_Iznos() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.R_IznosColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R_Iznos' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.R_IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property B_Dena() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.B_DenaColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'B_Dena' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.B_DenaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property B_Sati() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.B_SatiColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'B_Sati' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.B_SatiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property B_Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.B_IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'B_Iznos' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.B_IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SatiFond() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.SatiFondColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SatiFond' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.SatiFondColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VkupnoNeto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.VkupnoNetoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VkupnoNeto' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.VkupnoNetoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Dan_Osl() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.Dan_OslColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Dan_Osl' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.Dan_OslColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_PD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.Izn_PDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_PD' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.Izn_PDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Bruto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.BrutoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Bruto' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.BrutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_PIO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.Izn_PIOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_PIO' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.Izn_PIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Dopl_PIO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.Izn_Dopl_PIOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Dopl_PIO' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.Izn_Dopl_PIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Zdr() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.Izn_ZdrColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Zdr' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.Izn_ZdrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Dopl_Zdr() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.Izn_Dopl_ZdrColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Dopl_Zdr' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.Izn_Dopl_ZdrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Dopol_Zdr() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.Izn_Dopol_ZdrColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Dopol_Zdr' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.Izn_Dopol_ZdrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Dopl_Dopol_Zdr() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.Izn_Dopl_Dopol_ZdrColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Dopl_Dopol_Zdr' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.Izn_Dopl_Dopol_ZdrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Vrab() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.Izn_VrabColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Vrab' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.Izn_VrabColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
