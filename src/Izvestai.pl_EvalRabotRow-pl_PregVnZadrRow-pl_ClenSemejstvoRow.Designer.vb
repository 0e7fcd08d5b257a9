Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_GodPrijavaRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMat_BrNull()
            Me(Me.tablepl_GodPrijava.Mat_BrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_GodPrijava.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_GodPrijava.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBrutoNull() As Boolean
            Return Me.IsNull(Me.tablepl_GodPrijava.BrutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBrutoNull()
            Me(Me.tablepl_GodPrijava.BrutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOdbitociNull() As Boolean
            Return Me.IsNull(Me.tablepl_GodPrijava.OdbitociColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOdbitociNull()
            Me(Me.tablepl_GodPrijava.OdbitociColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDanOslNull() As Boolean
            Return Me.IsNull(Me.tablepl_GodPrijava.DanOslColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDanOslNull()
            Me(Me.tablepl_GodPrijava.DanOslColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPDNull() As Boolean
            Return Me.IsNull(Me.tablepl_GodPrijava.PDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPDNull()
            Me(Me.tablepl_GodPrijava.PDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNetoNull() As Boolean
            Return Me.IsNull(Me.tablepl_GodPrijava.NetoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNetoNull()
            Me(Me.tablepl_GodPrijava.NetoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_IsplataNull() As Boolean
            Return Me.IsNull(Me.tablepl_GodPrijava.Sif_IsplataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_IsplataNull()
            Me(Me.tablepl_GodPrijava.Sif_IsplataColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_EvalRabotRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_EvalRabot As pl_EvalRabotDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_EvalRabot = CType(Me.Table,pl_EvalRabotDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Rabot() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_EvalRabot.Sif_RabotColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_EvalRabot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_EvalRabot.Sif_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_EvalRabot.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_EvalRabot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_EvalRabot.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Datum_eval() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_EvalRabot.Datum_evalColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Datum_eval' in table 'pl_EvalRabot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_EvalRabot.Datum_evalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_KritEval() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_EvalRabot.Sif_KritEvalColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_KritEval' in table 'pl_EvalRabot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_EvalRabot.Sif_KritEvalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeKritEval() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_EvalRabot.ImeKritEvalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeKritEval' in table 'pl_EvalRabot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_EvalRabot.ImeKritEvalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OcenaC() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_EvalRabot.OcenaCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OcenaC' in table 'pl_EvalRabot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_EvalRabot.OcenaCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OcenaN() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_EvalRabot.OcenaNColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OcenaN' in table 'pl_EvalRabot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_EvalRabot.OcenaNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ocenuvac() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_EvalRabot.OcenuvacColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ocenuvac' in table 'pl_EvalRabot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_EvalRabot.OcenuvacColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Tip() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_EvalRabot.TipColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Tip' in table 'pl_EvalRabot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_EvalRabot.TipColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_EvalRabot.Sif_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_RabotNull()
            Me(Me.tablepl_EvalRabot.Sif_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_EvalRabot.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_EvalRabot.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatum_evalNull() As Boolean
            Return Me.IsNull(Me.tablepl_EvalRabot.Datum_evalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatum_evalNull()
            Me(Me.tablepl_EvalRabot.Datum_evalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_KritEvalNull() As Boolean
            Return Me.IsNull(Me.tablepl_EvalRabot.Sif_KritEvalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_KritEvalNull()
            Me(Me.tablepl_EvalRabot.Sif_KritEvalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeKritEvalNull() As Boolean
            Return Me.IsNull(Me.tablepl_EvalRabot.ImeKritEvalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeKritEvalNull()
            Me(Me.tablepl_EvalRabot.ImeKritEvalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOcenaCNull() As Boolean
            Return Me.IsNull(Me.tablepl_EvalRabot.OcenaCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOcenaCNull()
            Me(Me.tablepl_EvalRabot.OcenaCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOcenaNNull() As Boolean
            Return Me.IsNull(Me.tablepl_EvalRabot.OcenaNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOcenaNNull()
            Me(Me.tablepl_EvalRabot.OcenaNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOcenuvacNull() As Boolean
            Return Me.IsNull(Me.tablepl_EvalRabot.OcenuvacColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOcenuvacNull()
            Me(Me.tablepl_EvalRabot.OcenuvacColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTipNull() As Boolean
            Return Me.IsNull(Me.tablepl_EvalRabot.TipColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTipNull()
            Me(Me.tablepl_EvalRabot.TipColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_PregVnZadrRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_PregVnZadr As pl_PregVnZadrDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_PregVnZadr = CType(Me.Table,pl_PregVnZadrDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Zadr() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregVnZadr.Sif_ZadrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Zadr' in table 'pl_PregVnZadr' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregVnZadr.Sif_ZadrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Zadr() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregVnZadr.Ime_ZadrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Zadr' in table 'pl_PregVnZadr' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregVnZadr.Ime_ZadrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregVnZadr.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_PregVnZadr' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregVnZadr.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Dogovor_br() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregVnZadr.Dogovor_brColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Dogovor_br' in table 'pl_PregVnZadr' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregVnZadr.Dogovor_brColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeKup() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregVnZadr.ImeKupColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeKup' in table 'pl_PregVnZadr' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregVnZadr.ImeKupColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vk_Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregVnZadr.Vk_IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vk_Iznos' in table 'pl_PregVnZadr' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregVnZadr.Vk_IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prva_Rata() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregVnZadr.Prva_RataColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Prva_Rata' in table 'pl_PregVnZadr' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregVnZadr.Prva_RataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mes_Rata() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregVnZadr.Mes_RataColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mes_Rata' in table 'pl_PregVnZadr' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregVnZadr.Mes_RataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sif_rabot() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregVnZadr.sif_rabotColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sif_rabot' in table 'pl_PregVnZadr' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregVnZadr.sif_rabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_ZadrNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregVnZadr.Sif_ZadrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_ZadrNull()
            Me(Me.tablepl_PregVnZadr.Sif_ZadrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_ZadrNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregVnZadr.Ime_ZadrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_ZadrNull()
            Me(Me.tablepl_PregVnZadr.Ime_ZadrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregVnZadr.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_PregVnZadr.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDogovor_brNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregVnZadr.Dogovor_brColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDogovor_brNull()
            Me(Me.tablepl_PregVnZadr.Dogovor_brColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeKupNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregVnZadr.ImeKupColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeKupNull()
            Me(Me.tablepl_PregVnZadr.ImeKupColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVk_IznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregVnZadr.Vk_IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVk_IznosNull()
            Me(Me.tablepl_PregVnZadr.Vk_IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrva_RataNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregVnZadr.Prva_RataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrva_RataNull()
            Me(Me.tablepl_PregVnZadr.Prva_RataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMes_RataNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregVnZadr.Mes_RataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMes_RataNull()
            Me(Me.tablepl_PregVnZadr.Mes_RataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issif_rabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregVnZadr.sif_rabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsif_rabotNull()
            Me(Me.tablepl_PregVnZadr.sif_rabotColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_ClenSemejstvoRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_ClenSemejstvo = CType(Me.Table,pl_ClenSemejstvoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_rabot() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_ClenSemejstvo.Sif_rabotColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_rabot' in table 'pl_ClenSemejstvo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ClenSemejstvo.Sif_rabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ClenSemejstvo.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_ClenSemejstvo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ClenSemejstvo.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RbrClen() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_ClenSemejstvo.RbrClenColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RbrClen' in table 'pl_ClenSemejstvo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ClenSemejstvo.RbrClenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Clen() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ClenSemejstvo.Ime_ClenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Clen' in table 'pl_ClenSemejstvo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ClenSemejstvo.Ime_ClenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Pol() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ClenSemejstvo.PolColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Pol' in table 'pl_ClenSemejstvo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ClenSemejstvo.PolColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Datum_Rag() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_ClenSemejstvo.Datum_RagColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Datum_Rag' in table 'pl_ClenSemejstvo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ClenSemejstvo.Datum_RagColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Srodstvo() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ClenSemejstvo.SrodstvoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Srodstvo' in table 'pl_ClenSemejstvo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ClenSemejstvo.SrodstvoColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
