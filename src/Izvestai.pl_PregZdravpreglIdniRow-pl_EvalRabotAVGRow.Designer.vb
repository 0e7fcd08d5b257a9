Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_IsplatnaSmetkaNetoRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKoef_SlozNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.Koef_SlozColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKoef_SlozNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.Koef_SlozColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_PregZdravpreglIdniRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_PregZdravpreglIdni As pl_PregZdravpreglIdniDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_PregZdravpreglIdni = CType(Me.Table,pl_PregZdravpreglIdniDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_rabot() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregZdravpreglIdni.Sif_rabotColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_rabot' in table 'pl_PregZdravpreglIdni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregZdravpreglIdni.Sif_rabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregZdravpreglIdni.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_PregZdravpreglIdni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregZdravpreglIdni.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Datum() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregZdravpreglIdni.DatumColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Datum' in table 'pl_PregZdravpreglIdni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregZdravpreglIdni.DatumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_RabMesto() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregZdravpreglIdni.Ime_RabMestoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_RabMesto' in table 'pl_PregZdravpreglIdni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregZdravpreglIdni.Ime_RabMestoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mes_SistPregl() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregZdravpreglIdni.Mes_SistPreglColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mes_SistPregl' in table 'pl_PregZdravpreglIdni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregZdravpreglIdni.Mes_SistPreglColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeFirma() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregZdravpreglIdni.ImeFirmaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeFirma' in table 'pl_PregZdravpreglIdni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregZdravpreglIdni.ImeFirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SledenDatum() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregZdravpreglIdni.SledenDatumColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SledenDatum' in table 'pl_PregZdravpreglIdni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregZdravpreglIdni.SledenDatumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeOrg() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregZdravpreglIdni.ImeOrgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeOrg' in table 'pl_PregZdravpreglIdni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregZdravpreglIdni.ImeOrgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Status() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregZdravpreglIdni.StatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status' in table 'pl_PregZdravpreglIdni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregZdravpreglIdni.StatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_OE() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_PregZdravpreglIdni.Sifra_OEColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_OE' in table 'pl_PregZdravpreglIdni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PregZdravpreglIdni.Sifra_OEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_rabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregZdravpreglIdni.Sif_rabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_rabotNull()
            Me(Me.tablepl_PregZdravpreglIdni.Sif_rabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregZdravpreglIdni.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_PregZdravpreglIdni.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregZdravpreglIdni.DatumColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumNull()
            Me(Me.tablepl_PregZdravpreglIdni.DatumColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_RabMestoNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregZdravpreglIdni.Ime_RabMestoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_RabMestoNull()
            Me(Me.tablepl_PregZdravpreglIdni.Ime_RabMestoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMes_SistPreglNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregZdravpreglIdni.Mes_SistPreglColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMes_SistPreglNull()
            Me(Me.tablepl_PregZdravpreglIdni.Mes_SistPreglColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeFirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregZdravpreglIdni.ImeFirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeFirmaNull()
            Me(Me.tablepl_PregZdravpreglIdni.ImeFirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSledenDatumNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregZdravpreglIdni.SledenDatumColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSledenDatumNull()
            Me(Me.tablepl_PregZdravpreglIdni.SledenDatumColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeOrgNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregZdravpreglIdni.ImeOrgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeOrgNull()
            Me(Me.tablepl_PregZdravpreglIdni.ImeOrgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStatusNull() As Boolean
            Return Me.IsNull(Me.tablepl_PregZdravpreglIdni.StatusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStatusNull()
            Me(Me.tablepl_PregZdravpreglIdni.StatusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_OENull() As Boolean
            Return Me.IsNull(Me.tablepl_PregZdravpreglIdni.Sifra_OEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_OENull()
            Me(Me.tablepl_PregZdravpreglIdni.Sifra_OEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_EvalRabotAVGRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_EvalRabotAVG As pl_EvalRabotAVGDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_EvalRabotAVG = CType(Me.Table,pl_EvalRabotAVGDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Rabot() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_EvalRabotAVG.Sif_RabotColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_EvalRabotAVG' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_EvalRabotAVG.Sif_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_EvalRabotAVG.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_EvalRabotAVG' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_EvalRabotAVG.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Datum_eval() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_EvalRabotAVG.Datum_evalColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Datum_eval' in table 'pl_EvalRabotAVG' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_EvalRabotAVG.Datum_evalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_KritEval() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_EvalRabotAVG.Sif_KritEvalColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_KritEval' in table 'pl_EvalRabotAVG' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_EvalRabotAVG.Sif_KritEvalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeKritEval() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_EvalRabotAVG.ImeKritEvalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeKritEval' in table 'pl_EvalRabotAVG' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_EvalRabotAVG.ImeKritEvalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OcenaC() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_EvalRabotAVG.OcenaCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OcenaC' in table 'pl_EvalRabotAVG' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_EvalRabotAVG.OcenaCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OcenaN() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_EvalRabotAVG.OcenaNColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OcenaN' in table 'pl_EvalRabotAVG' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_EvalRabotAVG.OcenaNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ocenuvac() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_EvalRabotAVG.OcenuvacColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ocenuvac' in table 'pl_EvalRabotAVG' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_EvalRabotAVG.OcenuvacColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Tip() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_EvalRabotAVG.TipColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Tip' in table 'pl_EvalRabotAVG' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_EvalRabotAVG.TipColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_EvalRabotAVG.Sif_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_RabotNull()
            Me(Me.tablepl_EvalRabotAVG.Sif_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_EvalRabotAVG.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_EvalRabotAVG.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatum_evalNull() As Boolean
            Return Me.IsNull(Me.tablepl_EvalRabotAVG.Datum_evalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatum_evalNull()
            Me(Me.tablepl_EvalRabotAVG.Datum_evalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_KritEvalNull() As Boolean
            Return Me.IsNull(Me.tablepl_EvalRabotAVG.Sif_KritEvalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_KritEvalNull()
            Me(Me.tablepl_EvalRabotAVG.Sif_KritEvalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeKritEvalNull() As Boolean
            Return Me.IsNull(Me.tablepl_EvalRabotAVG.ImeKritEvalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeKritEvalNull()
            Me(Me.tablepl_EvalRabotAVG.ImeKritEvalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOcenaCNull() As Boolean
            Return Me.IsNull(Me.tablepl_EvalRabotAVG.OcenaCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOcenaCNull()
            Me(Me.tablepl_EvalRabotAVG.OcenaCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOcenaNNull() As Boolean
            Return Me.IsNull(Me.tablepl_EvalRabotAVG.OcenaNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOcenaNNull()
            Me(Me.tablepl_EvalRabotAVG.OcenaNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOcenuvacNull() As Boolean
            Return Me.IsNull(Me.tablepl_EvalRabotAVG.OcenuvacColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOcenuvacNull()
            Me(Me.tablepl_EvalRabotAVG.OcenuvacColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTipNull() As Boolean
            Return Me.IsNull(Me.tablepl_EvalRabotAVG.TipColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTipNull()
            Me(Me.tablepl_EvalRabotAVG.TipColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_RekapZadrskiOeRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_RekapZadrskiOe As pl_RekapZadrskiOeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_RekapZadrskiOe = CType(Me.Table,pl_RekapZadrskiOeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_firma() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapZadrskiOe.Sifra_firmaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_firma' in table 'pl_RekapZadrskiOe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapZadrskiOe.Sifra_firmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Rabot() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapZadrskiOe.Sif_RabotColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_RekapZadrskiOe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapZadrskiOe.Sif_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeKup() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapZadrskiOe.ImeKupColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeKup' in table 'pl_RekapZadrskiOe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapZadrskiOe.ImeKupColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapZadrskiOe.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_RekapZadrskiOe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapZadrskiOe.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Zadr() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapZadrskiOe.Sif_ZadrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Zadr' in table 'pl_RekapZadrskiOe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapZadrskiOe.Sif_ZadrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Zadr() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapZadrskiOe.Ime_ZadrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Zadr' in table 'pl_RekapZadrskiOe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapZadrskiOe.Ime_ZadrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapZadrskiOe.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_RekapZadrskiOe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapZadrskiOe.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Oe() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapZadrskiOe.Sifra_OeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Oe' in table 'pl_RekapZadrskiOe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapZadrskiOe.Sifra_OeColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
