Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_ClenSemejstvoRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_ClenSemejstvo As pl_ClenSemejstvoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Osiguran() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ClenSemejstvo.OsiguranColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Osiguran' in table 'pl_ClenSemejstvo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ClenSemejstvo.OsiguranColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mat_Br() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ClenSemejstvo.Mat_BrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mat_Br' in table 'pl_ClenSemejstvo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ClenSemejstvo.Mat_BrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_rabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_ClenSemejstvo.Sif_rabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_rabotNull()
            Me(Me.tablepl_ClenSemejstvo.Sif_rabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_ClenSemejstvo.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_ClenSemejstvo.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRbrClenNull() As Boolean
            Return Me.IsNull(Me.tablepl_ClenSemejstvo.RbrClenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRbrClenNull()
            Me(Me.tablepl_ClenSemejstvo.RbrClenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_ClenNull() As Boolean
            Return Me.IsNull(Me.tablepl_ClenSemejstvo.Ime_ClenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_ClenNull()
            Me(Me.tablepl_ClenSemejstvo.Ime_ClenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPolNull() As Boolean
            Return Me.IsNull(Me.tablepl_ClenSemejstvo.PolColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPolNull()
            Me(Me.tablepl_ClenSemejstvo.PolColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatum_RagNull() As Boolean
            Return Me.IsNull(Me.tablepl_ClenSemejstvo.Datum_RagColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatum_RagNull()
            Me(Me.tablepl_ClenSemejstvo.Datum_RagColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSrodstvoNull() As Boolean
            Return Me.IsNull(Me.tablepl_ClenSemejstvo.SrodstvoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSrodstvoNull()
            Me(Me.tablepl_ClenSemejstvo.SrodstvoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOsiguranNull() As Boolean
            Return Me.IsNull(Me.tablepl_ClenSemejstvo.OsiguranColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOsiguranNull()
            Me(Me.tablepl_ClenSemejstvo.OsiguranColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMat_BrNull() As Boolean
            Return Me.IsNull(Me.tablepl_ClenSemejstvo.Mat_BrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMat_BrNull()
            Me(Me.tablepl_ClenSemejstvo.Mat_BrColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_ObrazecNP1Row
        Inherits Global.System.Data.DataRow
        
        Private tablepl_ObrazecNP1 As pl_ObrazecNP1DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_ObrazecNP1 = CType(Me.Table,pl_ObrazecNP1DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP1.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_ObrazecNP1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP1.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RabDenovi() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP1.RabDenoviColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RabDenovi' in table 'pl_ObrazecNP1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP1.RabDenoviColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RabCasovi() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP1.RabCasoviColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RabCasovi' in table 'pl_ObrazecNP1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP1.RabCasoviColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NetoPlata() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP1.NetoPlataColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NetoPlata' in table 'pl_ObrazecNP1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP1.NetoPlataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Zdr() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP1.Izn_ZdrColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Zdr' in table 'pl_ObrazecNP1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP1.Izn_ZdrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatIsp() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP1.DatIspColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatIsp' in table 'pl_ObrazecNP1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP1.DatIspColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP1.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_ObrazecNP1.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRabDenoviNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP1.RabDenoviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRabDenoviNull()
            Me(Me.tablepl_ObrazecNP1.RabDenoviColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRabCasoviNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP1.RabCasoviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRabCasoviNull()
            Me(Me.tablepl_ObrazecNP1.RabCasoviColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNetoPlataNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP1.NetoPlataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNetoPlataNull()
            Me(Me.tablepl_ObrazecNP1.NetoPlataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_ZdrNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP1.Izn_ZdrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_ZdrNull()
            Me(Me.tablepl_ObrazecNP1.Izn_ZdrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatIspNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP1.DatIspColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatIspNull()
            Me(Me.tablepl_ObrazecNP1.DatIspColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_ObrazecNP2Row
        Inherits Global.System.Data.DataRow
        
        Private tablepl_ObrazecNP2 As pl_ObrazecNP2DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_ObrazecNP2 = CType(Me.Table,pl_ObrazecNP2DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP2.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_ObrazecNP2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP2.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RabDenovi() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP2.RabDenoviColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RabDenovi' in table 'pl_ObrazecNP2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP2.RabDenoviColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RabCasovi() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP2.RabCasoviColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RabCasovi' in table 'pl_ObrazecNP2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP2.RabCasoviColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NetoPlata() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP2.NetoPlataColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NetoPlata' in table 'pl_ObrazecNP2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP2.NetoPlataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Zdr() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP2.Izn_ZdrColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Zdr' in table 'pl_ObrazecNP2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP2.Izn_ZdrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BrRabot() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP2.BrRabotColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BrRabot' in table 'pl_ObrazecNP2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP2.BrRabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatIsp() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP2.DatIspColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatIsp' in table 'pl_ObrazecNP2' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP2.DatIspColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP2.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_ObrazecNP2.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRabDenoviNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP2.RabDenoviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRabDenoviNull()
            Me(Me.tablepl_ObrazecNP2.RabDenoviColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRabCasoviNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP2.RabCasoviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRabCasoviNull()
            Me(Me.tablepl_ObrazecNP2.RabCasoviColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNetoPlataNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP2.NetoPlataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNetoPlataNull()
            Me(Me.tablepl_ObrazecNP2.NetoPlataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_ZdrNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP2.Izn_ZdrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_ZdrNull()
            Me(Me.tablepl_ObrazecNP2.Izn_ZdrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBrRabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP2.BrRabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBrRabotNull()
            Me(Me.tablepl_ObrazecNP2.BrRabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatIspNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP2.DatIspColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatIspNull()
            Me(Me.tablepl_ObrazecNP2.DatIspColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_ObrazecNP3Row
        Inherits Global.System.Data.DataRow
        
        Private tablepl_ObrazecNP3 As pl_ObrazecNP3DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_ObrazecNP3 = CType(Me.Table,pl_ObrazecNP3DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP3.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_ObrazecNP3' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP3.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NetoPlata() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP3.NetoPlataColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NetoPlata' in table 'pl_ObrazecNP3' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP3.NetoPlataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BrRabot() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP3.BrRabotColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BrRabot' in table 'pl_ObrazecNP3' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP3.BrRabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prosek() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP3.ProsekColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Prosek' in table 'pl_ObrazecNP3' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP3.ProsekColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mesec() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP3.MesecColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mesec' in table 'pl_ObrazecNP3' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP3.MesecColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Godina() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP3.GodinaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Godina' in table 'pl_ObrazecNP3' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP3.GodinaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP3.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_ObrazecNP3.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNetoPlataNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP3.NetoPlataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNetoPlataNull()
            Me(Me.tablepl_ObrazecNP3.NetoPlataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBrRabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP3.BrRabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBrRabotNull()
            Me(Me.tablepl_ObrazecNP3.BrRabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProsekNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP3.ProsekColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProsekNull()
            Me(Me.tablepl_ObrazecNP3.ProsekColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMesecNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP3.MesecColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMesecNull()
            Me(Me.tablepl_ObrazecNP3.MesecColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodinaNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP3.GodinaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodinaNull()
            Me(Me.tablepl_ObrazecNP3.GodinaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_IsplatnaSmetkaNetoRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_IsplatnaSmetkaNeto As pl_IsplatnaSmetkaNetoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_IsplatnaSmetkaNeto = CType(Me.Table,pl_IsplatnaSmetkaNetoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Firma() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.Sifra_FirmaColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Firma' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.Sifra_FirmaColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
