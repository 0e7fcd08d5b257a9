Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_VozrastVraboteniRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BrVrabPrethMesec() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_VozrastVraboteni.BrVrabPrethMesecColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BrVrabPrethMesec' in table 'pl_VozrastVraboteni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_VozrastVraboteni.BrVrabPrethMesecColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VrabPrevzDelSub() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_VozrastVraboteni.VrabPrevzDelSubColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VrabPrevzDelSub' in table 'pl_VozrastVraboteni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_VozrastVraboteni.VrabPrevzDelSubColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NovoVrabRab() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_VozrastVraboteni.NovoVrabRabColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NovoVrabRab' in table 'pl_VozrastVraboteni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_VozrastVraboteni.NovoVrabRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NovoVrabBezRab() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_VozrastVraboteni.NovoVrabBezRabColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NovoVrabBezRab' in table 'pl_VozrastVraboteni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_VozrastVraboteni.NovoVrabBezRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VrabPref() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_VozrastVraboteni.VrabPrefColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VrabPref' in table 'pl_VozrastVraboteni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_VozrastVraboteni.VrabPrefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VrabPenz() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_VozrastVraboteni.VrabPenzColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VrabPenz' in table 'pl_VozrastVraboteni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_VozrastVraboteni.VrabPenzColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VrabOtkaz() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_VozrastVraboteni.VrabOtkazColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VrabOtkaz' in table 'pl_VozrastVraboteni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_VozrastVraboteni.VrabOtkazColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BrVrabKrajMesec() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_VozrastVraboteni.BrVrabKrajMesecColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BrVrabKrajMesec' in table 'pl_VozrastVraboteni' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablepl_VozrastVraboteni.BrVrabKrajMesecColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRbrNull() As Boolean
            Return Me.IsNull(Me.tablepl_VozrastVraboteni.RbrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRbrNull()
            Me(Me.tablepl_VozrastVraboteni.RbrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeKolonaNull() As Boolean
            Return Me.IsNull(Me.tablepl_VozrastVraboteni.ImeKolonaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeKolonaNull()
            Me(Me.tablepl_VozrastVraboteni.ImeKolonaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_VozrastVraboteni.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_VozrastVraboteni.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBr_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_VozrastVraboteni.Br_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBr_RabotNull()
            Me(Me.tablepl_VozrastVraboteni.Br_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBrVrabPrethMesecNull() As Boolean
            Return Me.IsNull(Me.tablepl_VozrastVraboteni.BrVrabPrethMesecColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBrVrabPrethMesecNull()
            Me(Me.tablepl_VozrastVraboteni.BrVrabPrethMesecColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVrabPrevzDelSubNull() As Boolean
            Return Me.IsNull(Me.tablepl_VozrastVraboteni.VrabPrevzDelSubColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVrabPrevzDelSubNull()
            Me(Me.tablepl_VozrastVraboteni.VrabPrevzDelSubColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNovoVrabRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_VozrastVraboteni.NovoVrabRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNovoVrabRabNull()
            Me(Me.tablepl_VozrastVraboteni.NovoVrabRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNovoVrabBezRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_VozrastVraboteni.NovoVrabBezRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNovoVrabBezRabNull()
            Me(Me.tablepl_VozrastVraboteni.NovoVrabBezRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVrabPrefNull() As Boolean
            Return Me.IsNull(Me.tablepl_VozrastVraboteni.VrabPrefColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVrabPrefNull()
            Me(Me.tablepl_VozrastVraboteni.VrabPrefColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVrabPenzNull() As Boolean
            Return Me.IsNull(Me.tablepl_VozrastVraboteni.VrabPenzColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVrabPenzNull()
            Me(Me.tablepl_VozrastVraboteni.VrabPenzColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVrabOtkazNull() As Boolean
            Return Me.IsNull(Me.tablepl_VozrastVraboteni.VrabOtkazColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVrabOtkazNull()
            Me(Me.tablepl_VozrastVraboteni.VrabOtkazColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBrVrabKrajMesecNull() As Boolean
            Return Me.IsNull(Me.tablepl_VozrastVraboteni.BrVrabKrajMesecColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBrVrabKrajMesecNull()
            Me(Me.tablepl_VozrastVraboteni.BrVrabKrajMesecColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_ObrazovanieVraboteniRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_ObrazovanieVraboteni As pl_ObrazovanieVraboteniDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_ObrazovanieVraboteni = CType(Me.Table,pl_ObrazovanieVraboteniDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_obraz() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazovanieVraboteni.Sif_obrazColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_obraz' in table 'pl_ObrazovanieVraboteni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazovanieVraboteni.Sif_obrazColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Obraz() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazovanieVraboteni.Ime_ObrazColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Obraz' in table 'pl_ObrazovanieVraboteni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazovanieVraboteni.Ime_ObrazColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Opredeleno() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazovanieVraboteni.OpredelenoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Opredeleno' in table 'pl_ObrazovanieVraboteni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazovanieVraboteni.OpredelenoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Neopredeleno() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazovanieVraboteni.NeopredelenoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Neopredeleno' in table 'pl_ObrazovanieVraboteni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazovanieVraboteni.NeopredelenoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazovanieVraboteni.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_ObrazovanieVraboteni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazovanieVraboteni.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_obrazNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazovanieVraboteni.Sif_obrazColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_obrazNull()
            Me(Me.tablepl_ObrazovanieVraboteni.Sif_obrazColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_ObrazNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazovanieVraboteni.Ime_ObrazColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_ObrazNull()
            Me(Me.tablepl_ObrazovanieVraboteni.Ime_ObrazColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpredelenoNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazovanieVraboteni.OpredelenoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpredelenoNull()
            Me(Me.tablepl_ObrazovanieVraboteni.OpredelenoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNeopredelenoNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazovanieVraboteni.NeopredelenoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNeopredelenoNull()
            Me(Me.tablepl_ObrazovanieVraboteni.NeopredelenoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazovanieVraboteni.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_ObrazovanieVraboteni.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_rekap_persdanok_opstiniRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_rekap_persdanok_opstini As pl_rekap_persdanok_opstiniDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_rekap_persdanok_opstini = CType(Me.Table,pl_rekap_persdanok_opstiniDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Opstina() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekap_persdanok_opstini.Sif_OpstinaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Opstina' in table 'pl_rekap_persdanok_opstini' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekap_persdanok_opstini.Sif_OpstinaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Opstina() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekap_persdanok_opstini.Ime_OpstinaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Opstina' in table 'pl_rekap_persdanok_opstini' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekap_persdanok_opstini.Ime_OpstinaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Firma() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekap_persdanok_opstini.Sifra_FirmaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Firma' in table 'pl_rekap_persdanok_opstini' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekap_persdanok_opstini.Sifra_FirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekap_persdanok_opstini.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_rekap_persdanok_opstini' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekap_persdanok_opstini.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekap_persdanok_opstini.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_rekap_persdanok_opstini' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekap_persdanok_opstini.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_OpstinaNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekap_persdanok_opstini.Sif_OpstinaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_OpstinaNull()
            Me(Me.tablepl_rekap_persdanok_opstini.Sif_OpstinaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_OpstinaNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekap_persdanok_opstini.Ime_OpstinaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_OpstinaNull()
            Me(Me.tablepl_rekap_persdanok_opstini.Ime_OpstinaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_FirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekap_persdanok_opstini.Sifra_FirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_FirmaNull()
            Me(Me.tablepl_rekap_persdanok_opstini.Sifra_FirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekap_persdanok_opstini.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_rekap_persdanok_opstini.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekap_persdanok_opstini.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_rekap_persdanok_opstini.IznosColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_RekapProgramiRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_RekapProgrami As pl_RekapProgramiDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_RekapProgrami = CType(Me.Table,pl_RekapProgramiDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapProgrami.SifraColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra' in table 'pl_RekapProgrami' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapProgrami.SifraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SifSubTot() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapProgrami.SifSubTotColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SifSubTot' in table 'pl_RekapProgrami' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapProgrami.SifSubTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Oe() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapProgrami.Sifra_OeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Oe' in table 'pl_RekapProgrami' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapProgrami.Sifra_OeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Neto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapProgrami.Izn_NetoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Neto' in table 'pl_RekapProgrami' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapProgrami.Izn_NetoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Bruto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapProgrami.Izn_BrutoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Bruto' in table 'pl_RekapProgrami' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapProgrami.Izn_BrutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_PD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapProgrami.Izn_PDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_PD' in table 'pl_RekapProgrami' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapProgrami.Izn_PDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_PIO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapProgrami.Izn_PIOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_PIO' in table 'pl_RekapProgrami' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapProgrami.Izn_PIOColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
