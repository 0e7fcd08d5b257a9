Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_SpisokFZORow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Dopl_Vrab() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.Izn_Dopl_VrabColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Dopl_Vrab' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.Izn_Dopl_VrabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokFZO.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_SpisokFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokFZO.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrbrNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.rbrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrbrNull()
            Me(Me.tablepl_SpisokFZO.rbrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.Sif_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_RabotNull()
            Me(Me.tablepl_SpisokFZO.Sif_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrezimeImeNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.PrezimeImeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrezimeImeNull()
            Me(Me.tablepl_SpisokFZO.PrezimeImeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMat_BrNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.Mat_BrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMat_BrNull()
            Me(Me.tablepl_SpisokFZO.Mat_BrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR_DenaNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.R_DenaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR_DenaNull()
            Me(Me.tablepl_SpisokFZO.R_DenaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR_SatiNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.R_SatiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR_SatiNull()
            Me(Me.tablepl_SpisokFZO.R_SatiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR_IznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.R_IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR_IznosNull()
            Me(Me.tablepl_SpisokFZO.R_IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsB_DenaNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.B_DenaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetB_DenaNull()
            Me(Me.tablepl_SpisokFZO.B_DenaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsB_SatiNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.B_SatiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetB_SatiNull()
            Me(Me.tablepl_SpisokFZO.B_SatiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsB_IznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.B_IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetB_IznosNull()
            Me(Me.tablepl_SpisokFZO.B_IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSatiFondNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.SatiFondColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSatiFondNull()
            Me(Me.tablepl_SpisokFZO.SatiFondColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVkupnoNetoNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.VkupnoNetoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVkupnoNetoNull()
            Me(Me.tablepl_SpisokFZO.VkupnoNetoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDan_OslNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.Dan_OslColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDan_OslNull()
            Me(Me.tablepl_SpisokFZO.Dan_OslColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_PDNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.Izn_PDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_PDNull()
            Me(Me.tablepl_SpisokFZO.Izn_PDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBrutoNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.BrutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBrutoNull()
            Me(Me.tablepl_SpisokFZO.BrutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_PIONull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.Izn_PIOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_PIONull()
            Me(Me.tablepl_SpisokFZO.Izn_PIOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_Dopl_PIONull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.Izn_Dopl_PIOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_Dopl_PIONull()
            Me(Me.tablepl_SpisokFZO.Izn_Dopl_PIOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_ZdrNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.Izn_ZdrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_ZdrNull()
            Me(Me.tablepl_SpisokFZO.Izn_ZdrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_Dopl_ZdrNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.Izn_Dopl_ZdrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_Dopl_ZdrNull()
            Me(Me.tablepl_SpisokFZO.Izn_Dopl_ZdrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_Dopol_ZdrNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.Izn_Dopol_ZdrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_Dopol_ZdrNull()
            Me(Me.tablepl_SpisokFZO.Izn_Dopol_ZdrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_Dopl_Dopol_ZdrNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.Izn_Dopl_Dopol_ZdrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_Dopl_Dopol_ZdrNull()
            Me(Me.tablepl_SpisokFZO.Izn_Dopl_Dopol_ZdrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_VrabNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.Izn_VrabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_VrabNull()
            Me(Me.tablepl_SpisokFZO.Izn_VrabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_Dopl_VrabNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.Izn_Dopl_VrabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_Dopl_VrabNull()
            Me(Me.tablepl_SpisokFZO.Izn_Dopl_VrabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokFZO.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_SpisokFZO.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_rekapAvansiRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_rekapAvansi As pl_rekapAvansiDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_rekapAvansi = CType(Me.Table,pl_rekapAvansiDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Firma() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapAvansi.Sifra_FirmaColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Firma' in table 'pl_rekapAvansi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapAvansi.Sifra_FirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_rabot() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapAvansi.Sif_rabotColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_rabot' in table 'pl_rekapAvansi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapAvansi.Sif_rabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapAvansi.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_rekapAvansi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapAvansi.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapAvansi.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_rekapAvansi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapAvansi.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_zadr() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapAvansi.Sif_zadrColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_zadr' in table 'pl_rekapAvansi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapAvansi.Sif_zadrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapAvansi.IznosColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_rekapAvansi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapAvansi.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Procent() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapAvansi.ProcentColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Procent' in table 'pl_rekapAvansi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapAvansi.ProcentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_PD() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapAvansi.Izn_PDColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_PD' in table 'pl_rekapAvansi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapAvansi.Izn_PDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_PIO() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapAvansi.Izn_PIOColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_PIO' in table 'pl_rekapAvansi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapAvansi.Izn_PIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Zdr() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapAvansi.Izn_ZdrColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Zdr' in table 'pl_rekapAvansi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapAvansi.Izn_ZdrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_DopolZdr() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapAvansi.Izn_DopolZdrColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_DopolZdr' in table 'pl_rekapAvansi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapAvansi.Izn_DopolZdrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Vrab() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapAvansi.Izn_VrabColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Vrab' in table 'pl_rekapAvansi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapAvansi.Izn_VrabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_FirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapAvansi.Sifra_FirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_FirmaNull()
            Me(Me.tablepl_rekapAvansi.Sifra_FirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_rabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapAvansi.Sif_rabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_rabotNull()
            Me(Me.tablepl_rekapAvansi.Sif_rabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapAvansi.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_rekapAvansi.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapAvansi.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_rekapAvansi.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_zadrNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapAvansi.Sif_zadrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_zadrNull()
            Me(Me.tablepl_rekapAvansi.Sif_zadrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapAvansi.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_rekapAvansi.IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProcentNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapAvansi.ProcentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProcentNull()
            Me(Me.tablepl_rekapAvansi.ProcentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_PDNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapAvansi.Izn_PDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_PDNull()
            Me(Me.tablepl_rekapAvansi.Izn_PDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_PIONull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapAvansi.Izn_PIOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_PIONull()
            Me(Me.tablepl_rekapAvansi.Izn_PIOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_ZdrNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapAvansi.Izn_ZdrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_ZdrNull()
            Me(Me.tablepl_rekapAvansi.Izn_ZdrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_DopolZdrNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapAvansi.Izn_DopolZdrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_DopolZdrNull()
            Me(Me.tablepl_rekapAvansi.Izn_DopolZdrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_VrabNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapAvansi.Izn_VrabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_VrabNull()
            Me(Me.tablepl_rekapAvansi.Izn_VrabColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_rekapDrIsplatiRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_rekapDrIsplati As pl_rekapDrIsplatiDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_rekapDrIsplati = CType(Me.Table,pl_rekapDrIsplatiDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Firma() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapDrIsplati.Sifra_FirmaColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Firma' in table 'pl_rekapDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapDrIsplati.Sifra_FirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_rabot() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapDrIsplati.Sif_rabotColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_rabot' in table 'pl_rekapDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapDrIsplati.Sif_rabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapDrIsplati.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_rekapDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapDrIsplati.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Isplata() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapDrIsplati.Sif_IsplataColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Isplata' in table 'pl_rekapDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapDrIsplati.Sif_IsplataColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
