Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_Rekap_PPODRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_Rekap_PPOD = CType(Me.Table,pl_Rekap_PPODDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rbr() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PPOD.RbrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Rbr' in table 'pl_Rekap_PPOD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PPOD.RbrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Opis() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PPOD.OpisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Opis' in table 'pl_Rekap_PPOD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PPOD.OpisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OznAOP() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PPOD.OznAOPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OznAOP' in table 'pl_Rekap_PPOD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PPOD.OznAOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vkupno() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PPOD.VkupnoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vkupno' in table 'pl_Rekap_PPOD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PPOD.VkupnoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IspZar() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PPOD.IspZarColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IspZar' in table 'pl_Rekap_PPOD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PPOD.IspZarColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NiskaOsn() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PPOD.NiskaOsnColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NiskaOsn' in table 'pl_Rekap_PPOD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PPOD.NiskaOsnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VisokaOsn() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PPOD.VisokaOsnColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VisokaOsn' in table 'pl_Rekap_PPOD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PPOD.VisokaOsnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Smetka() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PPOD.SmetkaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Smetka' in table 'pl_Rekap_PPOD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PPOD.SmetkaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PPOD.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_Rekap_PPOD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PPOD.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRbrNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PPOD.RbrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRbrNull()
            Me(Me.tablepl_Rekap_PPOD.RbrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpisNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PPOD.OpisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpisNull()
            Me(Me.tablepl_Rekap_PPOD.OpisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOznAOPNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PPOD.OznAOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOznAOPNull()
            Me(Me.tablepl_Rekap_PPOD.OznAOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVkupnoNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PPOD.VkupnoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVkupnoNull()
            Me(Me.tablepl_Rekap_PPOD.VkupnoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIspZarNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PPOD.IspZarColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIspZarNull()
            Me(Me.tablepl_Rekap_PPOD.IspZarColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNiskaOsnNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PPOD.NiskaOsnColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNiskaOsnNull()
            Me(Me.tablepl_Rekap_PPOD.NiskaOsnColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVisokaOsnNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PPOD.VisokaOsnColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVisokaOsnNull()
            Me(Me.tablepl_Rekap_PPOD.VisokaOsnColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSmetkaNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PPOD.SmetkaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSmetkaNull()
            Me(Me.tablepl_Rekap_PPOD.SmetkaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PPOD.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_Rekap_PPOD.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_VisinaPrimanjaRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_VisinaPrimanja As pl_VisinaPrimanjaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_VisinaPrimanja = CType(Me.Table,pl_VisinaPrimanjaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeKolona() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_VisinaPrimanja.ImeKolonaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeKolona' in table 'pl_VisinaPrimanja' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_VisinaPrimanja.ImeKolonaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Br_Rabot() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_VisinaPrimanja.Br_RabotColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Br_Rabot' in table 'pl_VisinaPrimanja' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_VisinaPrimanja.Br_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_VisinaPrimanja.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_VisinaPrimanja' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_VisinaPrimanja.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rbr() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_VisinaPrimanja.RbrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Rbr' in table 'pl_VisinaPrimanja' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_VisinaPrimanja.RbrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeKolonaNull() As Boolean
            Return Me.IsNull(Me.tablepl_VisinaPrimanja.ImeKolonaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeKolonaNull()
            Me(Me.tablepl_VisinaPrimanja.ImeKolonaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBr_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_VisinaPrimanja.Br_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBr_RabotNull()
            Me(Me.tablepl_VisinaPrimanja.Br_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_VisinaPrimanja.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_VisinaPrimanja.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRbrNull() As Boolean
            Return Me.IsNull(Me.tablepl_VisinaPrimanja.RbrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRbrNull()
            Me(Me.tablepl_VisinaPrimanja.RbrColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_IsplataNaObvrznikRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_IsplataNaObvrznik As pl_IsplataNaObvrznikDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_IsplataNaObvrznik = CType(Me.Table,pl_IsplataNaObvrznikDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Rabot() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznik.Sif_RabotColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_IsplataNaObvrznik' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznik.Sif_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mat_Br() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznik.Mat_BrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mat_Br' in table 'pl_IsplataNaObvrznik' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznik.Mat_BrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznik.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_IsplataNaObvrznik' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznik.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Bruto() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznik.BrutoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Bruto' in table 'pl_IsplataNaObvrznik' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznik.BrutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Odbitoci() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznik.OdbitociColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Odbitoci' in table 'pl_IsplataNaObvrznik' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznik.OdbitociColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Osnovica() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznik.OsnovicaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Osnovica' in table 'pl_IsplataNaObvrznik' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznik.OsnovicaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DanOsl() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznik.DanOslColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DanOsl' in table 'pl_IsplataNaObvrznik' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznik.DanOslColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PDOsn() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznik.PDOsnColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PDOsn' in table 'pl_IsplataNaObvrznik' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznik.PDOsnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PD() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznik.PDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PD' in table 'pl_IsplataNaObvrznik' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznik.PDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Neto() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznik.NetoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Neto' in table 'pl_IsplataNaObvrznik' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznik.NetoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMesOd() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznik.GodMesOdColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMesOd' in table 'pl_IsplataNaObvrznik' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznik.GodMesOdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMesDo() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznik.GodMesDoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMesDo' in table 'pl_IsplataNaObvrznik' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznik.GodMesDoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznik.Sif_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_RabotNull()
            Me(Me.tablepl_IsplataNaObvrznik.Sif_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMat_BrNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznik.Mat_BrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMat_BrNull()
            Me(Me.tablepl_IsplataNaObvrznik.Mat_BrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznik.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_IsplataNaObvrznik.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBrutoNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznik.BrutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBrutoNull()
            Me(Me.tablepl_IsplataNaObvrznik.BrutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOdbitociNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznik.OdbitociColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOdbitociNull()
            Me(Me.tablepl_IsplataNaObvrznik.OdbitociColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOsnovicaNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznik.OsnovicaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOsnovicaNull()
            Me(Me.tablepl_IsplataNaObvrznik.OsnovicaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDanOslNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznik.DanOslColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDanOslNull()
            Me(Me.tablepl_IsplataNaObvrznik.DanOslColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPDOsnNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznik.PDOsnColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPDOsnNull()
            Me(Me.tablepl_IsplataNaObvrznik.PDOsnColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPDNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznik.PDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPDNull()
            Me(Me.tablepl_IsplataNaObvrznik.PDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNetoNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznik.NetoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNetoNull()
            Me(Me.tablepl_IsplataNaObvrznik.NetoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesOdNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznik.GodMesOdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesOdNull()
            Me(Me.tablepl_IsplataNaObvrznik.GodMesOdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesDoNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznik.GodMesDoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesDoNull()
            Me(Me.tablepl_IsplataNaObvrznik.GodMesDoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
End Class
