Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_Rekap_PersDanokKSRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_Rekap_PersDanokKS.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_PreglVnZarabKSRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_PreglVnZarabKS As pl_PreglVnZarabKSDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_PreglVnZarabKS = CType(Me.Table,pl_PreglVnZarabKSDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Br_Prijava() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglVnZarabKS.Br_PrijavaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Br_Prijava' in table 'pl_PreglVnZarabKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglVnZarabKS.Br_PrijavaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Zarab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglVnZarabKS.Sif_ZarabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Zarab' in table 'pl_PreglVnZarabKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglVnZarabKS.Sif_ZarabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Zarab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglVnZarabKS.Ime_ZarabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Zarab' in table 'pl_PreglVnZarabKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglVnZarabKS.Ime_ZarabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Rabot() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglVnZarabKS.Sif_RabotColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_PreglVnZarabKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglVnZarabKS.Sif_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglVnZarabKS.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_PreglVnZarabKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglVnZarabKS.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Oe() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglVnZarabKS.Sifra_OeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Oe' in table 'pl_PreglVnZarabKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglVnZarabKS.Sifra_OeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sati() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglVnZarabKS.SatiColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sati' in table 'pl_PreglVnZarabKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglVnZarabKS.SatiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglVnZarabKS.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_PreglVnZarabKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglVnZarabKS.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Procent() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglVnZarabKS.ProcentColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Procent' in table 'pl_PreglVnZarabKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglVnZarabKS.ProcentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBr_PrijavaNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglVnZarabKS.Br_PrijavaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBr_PrijavaNull()
            Me(Me.tablepl_PreglVnZarabKS.Br_PrijavaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_ZarabNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglVnZarabKS.Sif_ZarabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_ZarabNull()
            Me(Me.tablepl_PreglVnZarabKS.Sif_ZarabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_ZarabNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglVnZarabKS.Ime_ZarabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_ZarabNull()
            Me(Me.tablepl_PreglVnZarabKS.Ime_ZarabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglVnZarabKS.Sif_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_RabotNull()
            Me(Me.tablepl_PreglVnZarabKS.Sif_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglVnZarabKS.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_PreglVnZarabKS.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_OeNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglVnZarabKS.Sifra_OeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_OeNull()
            Me(Me.tablepl_PreglVnZarabKS.Sifra_OeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSatiNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglVnZarabKS.SatiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSatiNull()
            Me(Me.tablepl_PreglVnZarabKS.SatiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglVnZarabKS.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_PreglVnZarabKS.IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProcentNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglVnZarabKS.ProcentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProcentNull()
            Me(Me.tablepl_PreglVnZarabKS.ProcentColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_PecResenijaVrabRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_PecResenijaVrab As pl_PecResenijaVrabDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_PecResenijaVrab = CType(Me.Table,pl_PecResenijaVrabDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Rab() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_PecResenijaVrab.Sifra_RabColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Rab' in table 'pl_PecResenijaVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PecResenijaVrab.Sifra_RabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PecResenijaVrab.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_PecResenijaVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PecResenijaVrab.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Meseci() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_PecResenijaVrab.MeseciColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Meseci' in table 'pl_PecResenijaVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PecResenijaVrab.MeseciColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Denovi() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_PecResenijaVrab.DenoviColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Denovi' in table 'pl_PecResenijaVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PecResenijaVrab.DenoviColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatumOd() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_PecResenijaVrab.DatumOdColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatumOd' in table 'pl_PecResenijaVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PecResenijaVrab.DatumOdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatumDo() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_PecResenijaVrab.DatumDoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatumDo' in table 'pl_PecResenijaVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PecResenijaVrab.DatumDoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_RabNull() As Boolean
            Return Me.IsNull(Me.tablepl_PecResenijaVrab.Sifra_RabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_RabNull()
            Me(Me.tablepl_PecResenijaVrab.Sifra_RabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_PecResenijaVrab.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_PecResenijaVrab.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMeseciNull() As Boolean
            Return Me.IsNull(Me.tablepl_PecResenijaVrab.MeseciColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMeseciNull()
            Me(Me.tablepl_PecResenijaVrab.MeseciColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDenoviNull() As Boolean
            Return Me.IsNull(Me.tablepl_PecResenijaVrab.DenoviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDenoviNull()
            Me(Me.tablepl_PecResenijaVrab.DenoviColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumOdNull() As Boolean
            Return Me.IsNull(Me.tablepl_PecResenijaVrab.DatumOdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumOdNull()
            Me(Me.tablepl_PecResenijaVrab.DatumOdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumDoNull() As Boolean
            Return Me.IsNull(Me.tablepl_PecResenijaVrab.DatumDoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumDoNull()
            Me(Me.tablepl_PecResenijaVrab.DatumDoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_RekapPlata_PoOrgedRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_RekapPlata_PoOrged As pl_RekapPlata_PoOrgedDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_RekapPlata_PoOrged = CType(Me.Table,pl_RekapPlata_PoOrgedDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sto() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlata_PoOrged.StoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sto' in table 'pl_RekapPlata_PoOrged' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlata_PoOrged.StoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlata_PoOrged.SifraColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra' in table 'pl_RekapPlata_PoOrged' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlata_PoOrged.SifraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Naziv() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlata_PoOrged.NazivColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Naziv' in table 'pl_RekapPlata_PoOrged' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlata_PoOrged.NazivColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Procent() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlata_PoOrged.ProcentColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Procent' in table 'pl_RekapPlata_PoOrged' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlata_PoOrged.ProcentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sati() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlata_PoOrged.SatiColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sati' in table 'pl_RekapPlata_PoOrged' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlata_PoOrged.SatiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlata_PoOrged.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_RekapPlata_PoOrged' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlata_PoOrged.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlata_PoOrged.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_RekapPlata_PoOrged' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlata_PoOrged.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlata_PoOrged.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_RekapPlata_PoOrged' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlata_PoOrged.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_OE() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlata_PoOrged.Sifra_OEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_OE' in table 'pl_RekapPlata_PoOrged' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlata_PoOrged.Sifra_OEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeOrg() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlata_PoOrged.ImeOrgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeOrg' in table 'pl_RekapPlata_PoOrged' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlata_PoOrged.ImeOrgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStoNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlata_PoOrged.StoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStoNull()
            Me(Me.tablepl_RekapPlata_PoOrged.StoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifraNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlata_PoOrged.SifraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifraNull()
            Me(Me.tablepl_RekapPlata_PoOrged.SifraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazivNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlata_PoOrged.NazivColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazivNull()
            Me(Me.tablepl_RekapPlata_PoOrged.NazivColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProcentNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlata_PoOrged.ProcentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProcentNull()
            Me(Me.tablepl_RekapPlata_PoOrged.ProcentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSatiNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlata_PoOrged.SatiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSatiNull()
            Me(Me.tablepl_RekapPlata_PoOrged.SatiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlata_PoOrged.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_RekapPlata_PoOrged.IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlata_PoOrged.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_RekapPlata_PoOrged.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlata_PoOrged.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_RekapPlata_PoOrged.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_OENull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlata_PoOrged.Sifra_OEColumn)
        End Function
        
    End Class
    
End Class
