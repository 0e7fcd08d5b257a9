Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_Spec_PPODRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPorezNull() As Boolean
            Return Me.IsNull(Me.tablepl_Spec_PPOD.PorezColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPorezNull()
            Me(Me.tablepl_Spec_PPOD.PorezColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_Spec_PPOD.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_Spec_PPOD.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOzn_PDNull() As Boolean
            Return Me.IsNull(Me.tablepl_Spec_PPOD.Ozn_PDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOzn_PDNull()
            Me(Me.tablepl_Spec_PPOD.Ozn_PDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_IsplatnaSmetkaObrazecRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_IsplatnaSmetkaObrazec As pl_IsplatnaSmetkaObrazecDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_IsplatnaSmetkaObrazec = CType(Me.Table,pl_IsplatnaSmetkaObrazecDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_rabot() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.Sif_rabotColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_rabot' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.Sif_rabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P1() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P1Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P1' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P1_1_1() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_1_1Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P1_1_1' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_1_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P1_1_2() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_1_2Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P1_1_2' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_1_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P1_2_1() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_2_1Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P1_2_1' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_2_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P1_2_2() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_2_2Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P1_2_2' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_2_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P1_2_3() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_2_3Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P1_2_3' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_2_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P1_2_4() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_2_4Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P1_2_4' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_2_4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P1_3_1() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_3_1Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P1_3_1' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_3_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P1_3_2() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_3_2Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P1_3_2' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_3_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P1_4_1() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_4_1Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P1_4_1' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_4_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P1_4_2() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_4_2Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P1_4_2' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_4_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P1_4_3() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_4_3Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P1_4_3' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_4_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P1_4_4() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_4_4Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P1_4_4' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_4_4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P2() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P2Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P3() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P3Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P4() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P4Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P4' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P5() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P5Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P5' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P6() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P6Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P6' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P7() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P7Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P7' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P8() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P8Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P8' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P9() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P9Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P9' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P10() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P10Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P10' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P11() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P11Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P11' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P12() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P12Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P12' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P13() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P13Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P13' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P14() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P14Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P14' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P15() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P15Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P15' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P16() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P16Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P16' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P17() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P17Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P17' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P18() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P18Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P18' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P19() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P19Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P19' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P20() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P20Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P20' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P21() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P21Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P21' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P22() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P22Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P22' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P23() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P23Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P23' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P24() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P24Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P24' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P25() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P25Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P25' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P25Column) = value
            End Set
        End Property
        
    End Class
    
End Class
