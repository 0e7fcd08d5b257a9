Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_IsplatnaSmetkaObrazecRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P26() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P26Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P26' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P27() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P27Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P27' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P28() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P28Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P28' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P29() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P29Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P29' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P30() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P30Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P30' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P31() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P31Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P31' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P32() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P32Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P32' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P32Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P33() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P33Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P33' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P33Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P9_1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaObrazec.P9_1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P9_1' in table 'pl_IsplatnaSmetkaObrazec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaObrazec.P9_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_rabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.Sif_rabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_rabotNull()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.Sif_rabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP1Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP1Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP1_1_1Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P1_1_1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP1_1_1Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_1_1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP1_1_2Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P1_1_2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP1_1_2Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_1_2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP1_2_1Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P1_2_1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP1_2_1Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_2_1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP1_2_2Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P1_2_2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP1_2_2Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_2_2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP1_2_3Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P1_2_3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP1_2_3Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_2_3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP1_2_4Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P1_2_4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP1_2_4Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_2_4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP1_3_1Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P1_3_1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP1_3_1Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_3_1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP1_3_2Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P1_3_2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP1_3_2Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_3_2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP1_4_1Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P1_4_1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP1_4_1Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_4_1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP1_4_2Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P1_4_2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP1_4_2Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_4_2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP1_4_3Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P1_4_3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP1_4_3Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_4_3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP1_4_4Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P1_4_4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP1_4_4Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P1_4_4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP2Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP2Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP3Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP3Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP4Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP4Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP5Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP5Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP6Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP6Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP7Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP7Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP8Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP8Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P8Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP9Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P9Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP9Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P9Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP10Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP10Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP11Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP11Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP12Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP12Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP13Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP13Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP14Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP14Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP15Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP15Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP16Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P16Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP16Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP17Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P17Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP17Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P17Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP18Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P18Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP18Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P18Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP19Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P19Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP19Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P19Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP20Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P20Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP20Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P20Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP21Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P21Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP21Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P21Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP22Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P22Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP22Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P22Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP23Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P23Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP23Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P23Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP24Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P24Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP24Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P24Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP25Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P25Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP25Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P25Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP26Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P26Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP26Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P26Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP27Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P27Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP27Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P27Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP28Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P28Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP28Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P28Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP29Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P29Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP29Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P29Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP30Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P30Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP30Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P30Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP31Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P31Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP31Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P31Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP32Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P32Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP32Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P32Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP33Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P33Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP33Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P33Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP9_1Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaObrazec.P9_1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP9_1Null()
            Me(Me.tablepl_IsplatnaSmetkaObrazec.P9_1Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_Rekap_PPODRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_Rekap_PPOD As pl_Rekap_PPODDataTable
        
    End Class
    
End Class
