Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Public Delegate Sub pl_AktRabotGodMesRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_AktRabotGodMesRowChangeEvent)
    
    Public Delegate Sub pl_ClenSemejstvoRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_ClenSemejstvoRowChangeEvent)
    
    Public Delegate Sub pl_DanociZaKniziRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_DanociZaKniziRowChangeEvent)
    
    Public Delegate Sub pl_DosieVrabotenRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_DosieVrabotenRowChangeEvent)
    
    Public Delegate Sub pl_EvalRabotAVGRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_EvalRabotAVGRowChangeEvent)
    
    Public Delegate Sub pl_EvalRabotRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_EvalRabotRowChangeEvent)
    
    Public Delegate Sub pl_GodPrijavaRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_GodPrijavaRowChangeEvent)
    
    Public Delegate Sub pl_IsplataNaObvrznikRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_IsplataNaObvrznikRowChangeEvent)
    
    Public Delegate Sub pl_IsplataNaObvrznikZbirnoRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_IsplataNaObvrznikZbirnoRowChangeEvent)
    
    Public Delegate Sub pl_IsplatnaSmetkaNetoRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_IsplatnaSmetkaNetoRowChangeEvent)
    
    Public Delegate Sub pl_IsplatnaSmetkaObrazecRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_IsplatnaSmetkaObrazecRowChangeEvent)
    
    Public Delegate Sub pl_IsplatnaSmetkaRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_IsplatnaSmetkaRowChangeEvent)
    
    Public Delegate Sub pl_IsplatnaSmetkaSRRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_IsplatnaSmetkaSRRowChangeEvent)
    
    Public Delegate Sub pl_IzrabPoNormaNadminatiRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_IzrabPoNormaNadminatiRowChangeEvent)
    
    Public Delegate Sub pl_IzrabPoNormaRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_IzrabPoNormaRowChangeEvent)
    
    Public Delegate Sub pl_IzrabPoNormaZbirnoRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_IzrabPoNormaZbirnoRowChangeEvent)
    
    Public Delegate Sub pl_IzvStazRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_IzvStazRowChangeEvent)
    
    Public Delegate Sub pl_KartDrIsplatiRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_KartDrIsplatiRowChangeEvent)
    
    Public Delegate Sub pl_KartPlataRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_KartPlataRowChangeEvent)
    
    Public Delegate Sub pl_KartVrabRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_KartVrabRowChangeEvent)
    
    Public Delegate Sub pl_KarticaZadrskiRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_KarticaZadrskiRowChangeEvent)
    
    Public Delegate Sub pl_ObrazecNP1RowChangeEventHandler(ByVal sender As Object, ByVal e As pl_ObrazecNP1RowChangeEvent)
    
    Public Delegate Sub pl_ObrazecNP1_1RowChangeEventHandler(ByVal sender As Object, ByVal e As pl_ObrazecNP1_1RowChangeEvent)
    
    Public Delegate Sub pl_ObrazecNP2RowChangeEventHandler(ByVal sender As Object, ByVal e As pl_ObrazecNP2RowChangeEvent)
    
    Public Delegate Sub pl_ObrazecNP3RowChangeEventHandler(ByVal sender As Object, ByVal e As pl_ObrazecNP3RowChangeEvent)
    
    Public Delegate Sub pl_ObrazovanieVraboteniRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_ObrazovanieVraboteniRowChangeEvent)
    
    Public Delegate Sub pl_ObukiVrabRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_ObukiVrabRowChangeEvent)
    
    Public Delegate Sub pl_OperacListaArtRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_OperacListaArtRowChangeEvent)
    
    Public Delegate Sub pl_PecResenijaVrabRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_PecResenijaVrabRowChangeEvent)
    
    Public Delegate Sub pl_PotvrdaRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_PotvrdaRowChangeEvent)
    
    Public Delegate Sub pl_PregVnZadrRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_PregVnZadrRowChangeEvent)
    
    Public Delegate Sub pl_PregZdravpreglRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_PregZdravpreglRowChangeEvent)
    
    Public Delegate Sub pl_PregZdravpreglIdniRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_PregZdravpreglIdniRowChangeEvent)
    
    Public Delegate Sub pl_PreglNenapZadrRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_PreglNenapZadrRowChangeEvent)
    
    Public Delegate Sub pl_PreglProgramGodMesRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_PreglProgramGodMesRowChangeEvent)
    
    Public Delegate Sub pl_PreglStazKartVrabRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_PreglStazKartVrabRowChangeEvent)
    
    Public Delegate Sub pl_PreglVnZarabRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_PreglVnZarabRowChangeEvent)
    
    Public Delegate Sub pl_PreglVnZarabKSRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_PreglVnZarabKSRowChangeEvent)
    
    Public Delegate Sub pl_Pregled_OtsustvaRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_Pregled_OtsustvaRowChangeEvent)
    
    Public Delegate Sub pl_Pregled_VlezIzlezRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_Pregled_VlezIzlezRowChangeEvent)
    
    Public Delegate Sub pl_PresmVremeVrabRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_PresmVremeVrabRowChangeEvent)
    
    Public Delegate Sub pl_PrimVrabRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_PrimVrabRowChangeEvent)
    
    Public Delegate Sub pl_PrimVrabxmlRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_PrimVrabxmlRowChangeEvent)
    
    Public Delegate Sub pl_PromenaStazRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_PromenaStazRowChangeEvent)
    
    Public Delegate Sub pl_ProsBrVrabRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_ProsBrVrabRowChangeEvent)
    
    Public Delegate Sub pl_RekapPlataKSRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_RekapPlataKSRowChangeEvent)
    
    Public Delegate Sub pl_RekapPlataRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_RekapPlataRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_VozrastVraboteniRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_VozrastVraboteniRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_VozrastVraboteniRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_VozrastVraboteniRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_ObrazovanieVraboteniRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_ObrazovanieVraboteniRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_ObrazovanieVraboteniRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_ObrazovanieVraboteniRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_rekap_persdanok_opstiniRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_rekap_persdanok_opstiniRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_rekap_persdanok_opstiniRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_rekap_persdanok_opstiniRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_RekapProgramiRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_RekapProgramiRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_RekapProgramiRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_RekapProgramiRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_PreglProgramGodMesRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_PreglProgramGodMesRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_PreglProgramGodMesRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_PreglProgramGodMesRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_PromenaStazRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_PromenaStazRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_PromenaStazRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_PromenaStazRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_SpecTrezorRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_SpecTrezorRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_SpecTrezorRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_SpecTrezorRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_rekapsatiRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_rekapsatiRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_rekapsatiRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_rekapsatiRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_IzrabPoNormaRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_IzrabPoNormaRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_IzrabPoNormaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_IzrabPoNormaRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_IzrabPoNormaZbirnoRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_IzrabPoNormaZbirnoRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_IzrabPoNormaZbirnoRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_IzrabPoNormaZbirnoRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_IsplataNaObvrznikZbirnoRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_IsplataNaObvrznikZbirnoRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_IsplataNaObvrznikZbirnoRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_IsplataNaObvrznikZbirnoRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_KartDrIsplatiRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_KartDrIsplatiRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_KartDrIsplatiRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_KartDrIsplatiRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_OperacListaArtRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_OperacListaArtRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_OperacListaArtRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_OperacListaArtRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_IzrabPoNormaNadminatiRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_IzrabPoNormaNadminatiRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_IzrabPoNormaNadminatiRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_IzrabPoNormaNadminatiRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_ObrazecNP1_1RowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_ObrazecNP1_1Row
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_ObrazecNP1_1Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_ObrazecNP1_1Row
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_AktRabotGodMesRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_AktRabotGodMesRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_AktRabotGodMesRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_AktRabotGodMesRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_IzvStazRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_IzvStazRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_IzvStazRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_IzvStazRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_prijavaOdjavaFZORowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_prijavaOdjavaFZORow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_prijavaOdjavaFZORow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_prijavaOdjavaFZORow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_PreglStazKartVrabRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_PreglStazKartVrabRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_PreglStazKartVrabRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_PreglStazKartVrabRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_SpisokBonoviPrevozRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_SpisokBonoviPrevozRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_SpisokBonoviPrevozRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_SpisokBonoviPrevozRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_RekapPlataKSRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_RekapPlataKSRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_RekapPlataKSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_RekapPlataKSRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_Rekap_PersDanokKSRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_Rekap_PersDanokKSRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_Rekap_PersDanokKSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_Rekap_PersDanokKSRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_PreglVnZarabKSRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_PreglVnZarabKSRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_PreglVnZarabKSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_PreglVnZarabKSRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_PecResenijaVrabRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_PecResenijaVrabRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_PecResenijaVrabRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_PecResenijaVrabRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_RekapPlata_PoOrgedRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_RekapPlata_PoOrgedRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_RekapPlata_PoOrgedRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_RekapPlata_PoOrgedRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_PresmVremeVrabRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_PresmVremeVrabRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_PresmVremeVrabRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_PresmVremeVrabRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_ProsBrVrabRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As pl_ProsBrVrabRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As pl_ProsBrVrabRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As pl_ProsBrVrabRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
