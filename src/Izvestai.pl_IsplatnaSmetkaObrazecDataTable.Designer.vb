Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_IsplatnaSmetkaObrazecDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P1_4_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1_4_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P1_4_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1_4_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP31
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP32
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P33Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP33
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeRabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeRab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GodMesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGodMes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P9_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP9_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_IsplatnaSmetkaObrazecRow
            Get
                Return CType(Me.Rows(index),pl_IsplatnaSmetkaObrazecRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_IsplatnaSmetkaObrazecRow(ByVal row As pl_IsplatnaSmetkaObrazecRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_IsplatnaSmetkaObrazecRow( _
                    ByVal Sif_rabot As Integer,  _
                    ByVal P1 As Short,  _
                    ByVal P1_1_1 As Short,  _
                    ByVal P1_1_2 As Short,  _
                    ByVal P1_2_1 As Short,  _
                    ByVal P1_2_2 As Short,  _
                    ByVal P1_2_3 As Short,  _
                    ByVal P1_2_4 As Short,  _
                    ByVal P1_3_1 As Short,  _
                    ByVal P1_3_2 As Short,  _
                    ByVal P1_4_1 As Short,  _
                    ByVal P1_4_2 As Short,  _
                    ByVal P1_4_3 As Short,  _
                    ByVal P1_4_4 As Short,  _
                    ByVal P2 As Short,  _
                    ByVal P3 As Short,  _
                    ByVal P4 As Short,  _
                    ByVal P5 As Short,  _
                    ByVal P6 As Decimal,  _
                    ByVal P7 As Decimal,  _
                    ByVal P8 As Decimal,  _
                    ByVal P9 As Decimal,  _
                    ByVal P10 As Decimal,  _
                    ByVal P11 As Decimal,  _
                    ByVal P12 As Decimal,  _
                    ByVal P13 As Decimal,  _
                    ByVal P14 As Decimal,  _
                    ByVal P15 As Decimal,  _
                    ByVal P16 As Decimal,  _
                    ByVal P17 As Decimal,  _
                    ByVal P18 As Decimal,  _
                    ByVal P19 As Decimal,  _
                    ByVal P20 As Decimal,  _
                    ByVal P21 As Decimal,  _
                    ByVal P22 As Decimal,  _
                    ByVal P23 As Decimal,  _
                    ByVal P24 As Decimal,  _
                    ByVal P25 As Decimal,  _
                    ByVal P26 As Decimal,  _
                    ByVal P27 As Decimal,  _
                    ByVal P28 As Decimal,  _
                    ByVal P29 As Decimal,  _
                    ByVal P30 As Decimal,  _
                    ByVal P31 As Decimal,  _
                    ByVal P32 As Decimal,  _
                    ByVal P33 As Decimal,  _
                    ByVal ImeRab As String,  _
                    ByVal GodMes As String,  _
                    ByVal P9_1 As Decimal) As pl_IsplatnaSmetkaObrazecRow
            Dim rowpl_IsplatnaSmetkaObrazecRow As pl_IsplatnaSmetkaObrazecRow = CType(Me.NewRow,pl_IsplatnaSmetkaObrazecRow)
            Dim columnValuesArray() As Object = New Object() {Sif_rabot, P1, P1_1_1, P1_1_2, P1_2_1, P1_2_2, P1_2_3, P1_2_4, P1_3_1, P1_3_2, P1_4_1, P1_4_2, P1_4_3, P1_4_4, P2, P3, P4, P5, P6, P7, P8, P9, P10, P11, P12, P13, P14, P15, P16, P17, P18, P19, P20, P21, P22, P23, P24, P25, P26, P27, P28, P29, P30, P31, P32, P33, ImeRab, GodMes, P9_1}
            rowpl_IsplatnaSmetkaObrazecRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_IsplatnaSmetkaObrazecRow)
            Return rowpl_IsplatnaSmetkaObrazecRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_IsplatnaSmetkaObrazecDataTable = CType(MyBase.Clone,pl_IsplatnaSmetkaObrazecDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_IsplatnaSmetkaObrazecDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSif_rabot = MyBase.Columns("Sif_rabot")
            Me.columnP1 = MyBase.Columns("P1")
            Me.columnP1_1_1 = MyBase.Columns("P1_1_1")
            Me.columnP1_1_2 = MyBase.Columns("P1_1_2")
            Me.columnP1_2_1 = MyBase.Columns("P1_2_1")
            Me.columnP1_2_2 = MyBase.Columns("P1_2_2")
            Me.columnP1_2_3 = MyBase.Columns("P1_2_3")
            Me.columnP1_2_4 = MyBase.Columns("P1_2_4")
            Me.columnP1_3_1 = MyBase.Columns("P1_3_1")
            Me.columnP1_3_2 = MyBase.Columns("P1_3_2")
            Me.columnP1_4_1 = MyBase.Columns("P1_4_1")
            Me.columnP1_4_2 = MyBase.Columns("P1_4_2")
            Me.columnP1_4_3 = MyBase.Columns("P1_4_3")
            Me.columnP1_4_4 = MyBase.Columns("P1_4_4")
            Me.columnP2 = MyBase.Columns("P2")
            Me.columnP3 = MyBase.Columns("P3")
            Me.columnP4 = MyBase.Columns("P4")
            Me.columnP5 = MyBase.Columns("P5")
            Me.columnP6 = MyBase.Columns("P6")
            Me.columnP7 = MyBase.Columns("P7")
            Me.columnP8 = MyBase.Columns("P8")
            Me.columnP9 = MyBase.Columns("P9")
            Me.columnP10 = MyBase.Columns("P10")
            Me.columnP11 = MyBase.Columns("P11")
            Me.columnP12 = MyBase.Columns("P12")
            Me.columnP13 = MyBase.Columns("P13")
            Me.columnP14 = MyBase.Columns("P14")
            Me.columnP15 = MyBase.Columns("P15")
            Me.columnP16 = MyBase.Columns("P16")
            Me.columnP17 = MyBase.Columns("P17")
            Me.columnP18 = MyBase.Columns("P18")
            Me.columnP19 = MyBase.Columns("P19")
            Me.columnP20 = MyBase.Columns("P20")
            Me.columnP21 = MyBase.Columns("P21")
            Me.columnP22 = MyBase.Columns("P22")
            Me.columnP23 = MyBase.Columns("P23")
            Me.columnP24 = MyBase.Columns("P24")
            Me.columnP25 = MyBase.Columns("P25")
            Me.columnP26 = MyBase.Columns("P26")
            Me.columnP27 = MyBase.Columns("P27")
            Me.columnP28 = MyBase.Columns("P28")
            Me.columnP29 = MyBase.Columns("P29")
            Me.columnP30 = MyBase.Columns("P30")
            Me.columnP31 = MyBase.Columns("P31")
            Me.columnP32 = MyBase.Columns("P32")
            Me.columnP33 = MyBase.Columns("P33")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnGodMes = MyBase.Columns("GodMes")
            Me.columnP9_1 = MyBase.Columns("P9_1")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSif_rabot = New Global.System.Data.DataColumn("Sif_rabot", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_rabot)
            Me.columnP1 = New Global.System.Data.DataColumn("P1", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1)
            Me.columnP1_1_1 = New Global.System.Data.DataColumn("P1_1_1", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1_1_1)
            Me.columnP1_1_2 = New Global.System.Data.DataColumn("P1_1_2", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1_1_2)
            Me.columnP1_2_1 = New Global.System.Data.DataColumn("P1_2_1", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1_2_1)
            Me.columnP1_2_2 = New Global.System.Data.DataColumn("P1_2_2", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1_2_2)
            Me.columnP1_2_3 = New Global.System.Data.DataColumn("P1_2_3", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1_2_3)
            Me.columnP1_2_4 = New Global.System.Data.DataColumn("P1_2_4", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1_2_4)
            Me.columnP1_3_1 = New Global.System.Data.DataColumn("P1_3_1", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1_3_1)
            Me.columnP1_3_2 = New Global.System.Data.DataColumn("P1_3_2", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1_3_2)
            Me.columnP1_4_1 = New Global.System.Data.DataColumn("P1_4_1", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1_4_1)
            Me.columnP1_4_2 = New Global.System.Data.DataColumn("P1_4_2", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1_4_2)
            Me.columnP1_4_3 = New Global.System.Data.DataColumn("P1_4_3", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1_4_3)
            Me.columnP1_4_4 = New Global.System.Data.DataColumn("P1_4_4", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1_4_4)
            Me.columnP2 = New Global.System.Data.DataColumn("P2", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2)
            Me.columnP3 = New Global.System.Data.DataColumn("P3", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3)
            Me.columnP4 = New Global.System.Data.DataColumn("P4", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP4)
            Me.columnP5 = New Global.System.Data.DataColumn("P5", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP5)
            Me.columnP6 = New Global.System.Data.DataColumn("P6", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP6)
            Me.columnP7 = New Global.System.Data.DataColumn("P7", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP7)
            Me.columnP8 = New Global.System.Data.DataColumn("P8", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP8)
            Me.columnP9 = New Global.System.Data.DataColumn("P9", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP9)
            Me.columnP10 = New Global.System.Data.DataColumn("P10", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP10)
            Me.columnP11 = New Global.System.Data.DataColumn("P11", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP11)
            Me.columnP12 = New Global.System.Data.DataColumn("P12", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP12)
            Me.columnP13 = New Global.System.Data.DataColumn("P13", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP13)
            Me.columnP14 = New Global.System.Data.DataColumn("P14", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP14)
            Me.columnP15 = New Global.System.Data.DataColumn("P15", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP15)
            Me.columnP16 = New Global.System.Data.DataColumn("P16", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP16)
            Me.columnP17 = New Global.System.Data.DataColumn("P17", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP17)
            Me.columnP18 = New Global.System.Data.DataColumn("P18", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP18)
            Me.columnP19 = New Global.System.Data.DataColumn("P19", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP19)
            Me.columnP20 = New Global.System.Data.DataColumn("P20", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP20)
            Me.columnP21 = New Global.System.Data.DataColumn("P21", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP21)
            Me.columnP22 = New Global.System.Data.DataColumn("P22", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP22)
            Me.columnP23 = New Global.System.Data.DataColumn("P23", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP23)
            Me.columnP24 = New Global.System.Data.DataColumn("P24", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP24)
            Me.columnP25 = New Global.System.Data.DataColumn("P25", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP25)
            Me.columnP26 = New Global.System.Data.DataColumn("P26", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP26)
            Me.columnP27 = New Global.System.Data.DataColumn("P27", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP27)
            Me.columnP28 = New Global.System.Data.DataColumn("P28", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP28)
            Me.columnP29 = New Global.System.Data.DataColumn("P29", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP29)
            Me.columnP30 = New Global.System.Data.DataColumn("P30", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP30)
            Me.columnP31 = New Global.System.Data.DataColumn("P31", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP31)
            Me.columnP32 = New Global.System.Data.DataColumn("P32", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP32)
            Me.columnP33 = New Global.System.Data.DataColumn("P33", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP33)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnGodMes = New Global.System.Data.DataColumn("GodMes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodMes)
            Me.columnP9_1 = New Global.System.Data.DataColumn("P9_1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP9_1)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_IsplatnaSmetkaObrazecRow() As pl_IsplatnaSmetkaObrazecRow
            Return CType(Me.NewRow,pl_IsplatnaSmetkaObrazecRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_IsplatnaSmetkaObrazecRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_IsplatnaSmetkaObrazecRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_IsplatnaSmetkaObrazecRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_IsplatnaSmetkaObrazecRowChanged(Me, New pl_IsplatnaSmetkaObrazecRowChangeEvent(CType(e.Row,pl_IsplatnaSmetkaObrazecRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_IsplatnaSmetkaObrazecRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_IsplatnaSmetkaObrazecRowChanging(Me, New pl_IsplatnaSmetkaObrazecRowChangeEvent(CType(e.Row,pl_IsplatnaSmetkaObrazecRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_IsplatnaSmetkaObrazecRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_IsplatnaSmetkaObrazecRowDeleted(Me, New pl_IsplatnaSmetkaObrazecRowChangeEvent(CType(e.Row,pl_IsplatnaSmetkaObrazecRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_IsplatnaSmetkaObrazecRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_IsplatnaSmetkaObrazecRowDeleting(Me, New pl_IsplatnaSmetkaObrazecRowChangeEvent(CType(e.Row,pl_IsplatnaSmetkaObrazecRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_IsplatnaSmetkaObrazecRow(ByVal row As pl_IsplatnaSmetkaObrazecRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As Izvestai = New Izvestai
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "pl_IsplatnaSmetkaObrazecDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_Rekap_PPODDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnRbr As Global.System.Data.DataColumn
        
        Private columnOpis As Global.System.Data.DataColumn
        
        Private columnOznAOP As Global.System.Data.DataColumn
        
        Private columnVkupno As Global.System.Data.DataColumn
        
        Private columnIspZar As Global.System.Data.DataColumn
        
        Private columnNiskaOsn As Global.System.Data.DataColumn
        
        Private columnVisokaOsn As Global.System.Data.DataColumn
        
        Private columnSmetka As Global.System.Data.DataColumn
        
        Private columnGodMes As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_Rekap_PPOD"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
    End Class
    
End Class
