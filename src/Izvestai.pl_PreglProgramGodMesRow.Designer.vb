Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_RekapProgramiRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Zdr() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapProgrami.Izn_ZdrColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Zdr' in table 'pl_RekapProgrami' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapProgrami.Izn_ZdrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Vrab() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapProgrami.Izn_VrabColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Vrab' in table 'pl_RekapProgrami' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapProgrami.Izn_VrabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_ProfZ() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapProgrami.Izn_ProfZColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_ProfZ' in table 'pl_RekapProgrami' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapProgrami.Izn_ProfZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeSubTot() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapProgrami.ImeSubTotColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeSubTot' in table 'pl_RekapProgrami' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapProgrami.ImeSubTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeTotal() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapProgrami.ImeTotalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeTotal' in table 'pl_RekapProgrami' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapProgrami.ImeTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapProgrami.ImeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime' in table 'pl_RekapProgrami' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapProgrami.ImeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifraNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapProgrami.SifraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifraNull()
            Me(Me.tablepl_RekapProgrami.SifraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifSubTotNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapProgrami.SifSubTotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifSubTotNull()
            Me(Me.tablepl_RekapProgrami.SifSubTotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_OeNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapProgrami.Sifra_OeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_OeNull()
            Me(Me.tablepl_RekapProgrami.Sifra_OeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_NetoNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapProgrami.Izn_NetoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_NetoNull()
            Me(Me.tablepl_RekapProgrami.Izn_NetoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_BrutoNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapProgrami.Izn_BrutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_BrutoNull()
            Me(Me.tablepl_RekapProgrami.Izn_BrutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_PDNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapProgrami.Izn_PDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_PDNull()
            Me(Me.tablepl_RekapProgrami.Izn_PDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_PIONull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapProgrami.Izn_PIOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_PIONull()
            Me(Me.tablepl_RekapProgrami.Izn_PIOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_ZdrNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapProgrami.Izn_ZdrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_ZdrNull()
            Me(Me.tablepl_RekapProgrami.Izn_ZdrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_VrabNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapProgrami.Izn_VrabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_VrabNull()
            Me(Me.tablepl_RekapProgrami.Izn_VrabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_ProfZNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapProgrami.Izn_ProfZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_ProfZNull()
            Me(Me.tablepl_RekapProgrami.Izn_ProfZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeSubTotNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapProgrami.ImeSubTotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeSubTotNull()
            Me(Me.tablepl_RekapProgrami.ImeSubTotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeTotalNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapProgrami.ImeTotalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeTotalNull()
            Me(Me.tablepl_RekapProgrami.ImeTotalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapProgrami.ImeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeNull()
            Me(Me.tablepl_RekapProgrami.ImeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_PreglProgramGodMesRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_PreglProgramGodMes As pl_PreglProgramGodMesDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_PreglProgramGodMes = CType(Me.Table,pl_PreglProgramGodMesDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Firma() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglProgramGodMes.Sifra_FirmaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Firma' in table 'pl_PreglProgramGodMes' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglProgramGodMes.Sifra_FirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeFirma() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglProgramGodMes.ImeFirmaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeFirma' in table 'pl_PreglProgramGodMes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglProgramGodMes.ImeFirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Rabot() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglProgramGodMes.Sif_RabotColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_PreglProgramGodMes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglProgramGodMes.Sif_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglProgramGodMes.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_PreglProgramGodMes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglProgramGodMes.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglProgramGodMes.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_PreglProgramGodMes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglProgramGodMes.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Oe() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglProgramGodMes.Sifra_OeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Oe' in table 'pl_PreglProgramGodMes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglProgramGodMes.Sifra_OeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeOrg() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglProgramGodMes.ImeOrgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeOrg' in table 'pl_PreglProgramGodMes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglProgramGodMes.ImeOrgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Neto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglProgramGodMes.Izn_NetoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Neto' in table 'pl_PreglProgramGodMes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglProgramGodMes.Izn_NetoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Bruto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglProgramGodMes.Izn_BrutoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Bruto' in table 'pl_PreglProgramGodMes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglProgramGodMes.Izn_BrutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Pridonesi() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglProgramGodMes.PridonesiColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Pridonesi' in table 'pl_PreglProgramGodMes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglProgramGodMes.PridonesiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Progr() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglProgramGodMes.Sif_ProgrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Progr' in table 'pl_PreglProgramGodMes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglProgramGodMes.Sif_ProgrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Progr() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglProgramGodMes.Ime_ProgrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Progr' in table 'pl_PreglProgramGodMes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglProgramGodMes.Ime_ProgrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_FirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglProgramGodMes.Sifra_FirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_FirmaNull()
            Me(Me.tablepl_PreglProgramGodMes.Sifra_FirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeFirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglProgramGodMes.ImeFirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeFirmaNull()
            Me(Me.tablepl_PreglProgramGodMes.ImeFirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglProgramGodMes.Sif_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_RabotNull()
            Me(Me.tablepl_PreglProgramGodMes.Sif_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglProgramGodMes.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_PreglProgramGodMes.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglProgramGodMes.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_PreglProgramGodMes.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_OeNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglProgramGodMes.Sifra_OeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_OeNull()
            Me(Me.tablepl_PreglProgramGodMes.Sifra_OeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeOrgNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglProgramGodMes.ImeOrgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeOrgNull()
            Me(Me.tablepl_PreglProgramGodMes.ImeOrgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_NetoNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglProgramGodMes.Izn_NetoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_NetoNull()
            Me(Me.tablepl_PreglProgramGodMes.Izn_NetoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_BrutoNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglProgramGodMes.Izn_BrutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_BrutoNull()
            Me(Me.tablepl_PreglProgramGodMes.Izn_BrutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPridonesiNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglProgramGodMes.PridonesiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPridonesiNull()
            Me(Me.tablepl_PreglProgramGodMes.PridonesiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_ProgrNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglProgramGodMes.Sif_ProgrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_ProgrNull()
            Me(Me.tablepl_PreglProgramGodMes.Sif_ProgrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_ProgrNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglProgramGodMes.Ime_ProgrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_ProgrNull()
            Me(Me.tablepl_PreglProgramGodMes.Ime_ProgrColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_PromenaStazRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_PromenaStaz As pl_PromenaStazDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_PromenaStaz = CType(Me.Table,pl_PromenaStazDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sto() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PromenaStaz.StoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sto' in table 'pl_PromenaStaz' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PromenaStaz.StoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PromenaStaz.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_PromenaStaz' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PromenaStaz.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Br_Prijaveni() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_PromenaStaz.Br_PrijaveniColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Br_Prijaveni' in table 'pl_PromenaStaz' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PromenaStaz.Br_PrijaveniColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Br_Odjaveni() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PromenaStaz.Br_OdjaveniColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Br_Odjaveni' in table 'pl_PromenaStaz' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PromenaStaz.Br_OdjaveniColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Br_PrijaveniOdjaveni() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_PromenaStaz.Br_PrijaveniOdjaveniColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Br_PrijaveniOdjaveni' in table 'pl_PromenaStaz' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PromenaStaz.Br_PrijaveniOdjaveniColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStoNull() As Boolean
            Return Me.IsNull(Me.tablepl_PromenaStaz.StoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStoNull()
            Me(Me.tablepl_PromenaStaz.StoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_PromenaStaz.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_PromenaStaz.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBr_PrijaveniNull() As Boolean
            Return Me.IsNull(Me.tablepl_PromenaStaz.Br_PrijaveniColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBr_PrijaveniNull()
            Me(Me.tablepl_PromenaStaz.Br_PrijaveniColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
