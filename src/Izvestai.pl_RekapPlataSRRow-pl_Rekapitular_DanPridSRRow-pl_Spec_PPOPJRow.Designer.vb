Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_IsplatnaSmetkaSRRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeOrgNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.ImeOrgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeOrgNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.ImeOrgColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_RekapPlataSRRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_RekapPlataSR As pl_RekapPlataSRDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_RekapPlataSR = CType(Me.Table,pl_RekapPlataSRDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sto() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlataSR.StoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sto' in table 'pl_RekapPlataSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlataSR.StoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlataSR.SifraColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra' in table 'pl_RekapPlataSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlataSR.SifraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Naziv() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlataSR.NazivColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Naziv' in table 'pl_RekapPlataSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlataSR.NazivColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Procent() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlataSR.ProcentColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Procent' in table 'pl_RekapPlataSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlataSR.ProcentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sati() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlataSR.SatiColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sati' in table 'pl_RekapPlataSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlataSR.SatiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlataSR.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_RekapPlataSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlataSR.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlataSR.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_RekapPlataSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlataSR.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlataSR.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_RekapPlataSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlataSR.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStoNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlataSR.StoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStoNull()
            Me(Me.tablepl_RekapPlataSR.StoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifraNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlataSR.SifraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifraNull()
            Me(Me.tablepl_RekapPlataSR.SifraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazivNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlataSR.NazivColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazivNull()
            Me(Me.tablepl_RekapPlataSR.NazivColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProcentNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlataSR.ProcentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProcentNull()
            Me(Me.tablepl_RekapPlataSR.ProcentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSatiNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlataSR.SatiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSatiNull()
            Me(Me.tablepl_RekapPlataSR.SatiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlataSR.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_RekapPlataSR.IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlataSR.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_RekapPlataSR.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlataSR.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_RekapPlataSR.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_Rekapitular_DanPridSRRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_Rekapitular_DanPridSR As pl_Rekapitular_DanPridSRDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_Rekapitular_DanPridSR = CType(Me.Table,pl_Rekapitular_DanPridSRDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Firma() As Long
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekapitular_DanPridSR.Sifra_FirmaColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Firma' in table 'pl_Rekapitular_DanPridSR' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekapitular_DanPridSR.Sifra_FirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Opst() As Long
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekapitular_DanPridSR.Sif_OpstColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Opst' in table 'pl_Rekapitular_DanPridSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekapitular_DanPridSR.Sif_OpstColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekapitular_DanPridSR.SifraColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra' in table 'pl_Rekapitular_DanPridSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekapitular_DanPridSR.SifraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Opis() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekapitular_DanPridSR.OpisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Opis' in table 'pl_Rekapitular_DanPridSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekapitular_DanPridSR.OpisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Stapka() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekapitular_DanPridSR.StapkaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Stapka' in table 'pl_Rekapitular_DanPridSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekapitular_DanPridSR.StapkaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekapitular_DanPridSR.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_Rekapitular_DanPridSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekapitular_DanPridSR.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekapitular_DanPridSR.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_Rekapitular_DanPridSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekapitular_DanPridSR.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_FirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekapitular_DanPridSR.Sifra_FirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_FirmaNull()
            Me(Me.tablepl_Rekapitular_DanPridSR.Sifra_FirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_OpstNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekapitular_DanPridSR.Sif_OpstColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_OpstNull()
            Me(Me.tablepl_Rekapitular_DanPridSR.Sif_OpstColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifraNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekapitular_DanPridSR.SifraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifraNull()
            Me(Me.tablepl_Rekapitular_DanPridSR.SifraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpisNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekapitular_DanPridSR.OpisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpisNull()
            Me(Me.tablepl_Rekapitular_DanPridSR.OpisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStapkaNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekapitular_DanPridSR.StapkaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStapkaNull()
            Me(Me.tablepl_Rekapitular_DanPridSR.StapkaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekapitular_DanPridSR.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_Rekapitular_DanPridSR.IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekapitular_DanPridSR.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_Rekapitular_DanPridSR.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_Spec_PPOPJRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_Spec_PPOPJ As pl_Spec_PPOPJDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_Spec_PPOPJ = CType(Me.Table,pl_Spec_PPOPJDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Opst_Zivee() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Spec_PPOPJ.Sif_Opst_ZiveeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Opst_Zivee' in table 'pl_Spec_PPOPJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Spec_PPOPJ.Sif_Opst_ZiveeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Opstina() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Spec_PPOPJ.Ime_OpstinaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Opstina' in table 'pl_Spec_PPOPJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Spec_PPOPJ.Ime_OpstinaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Porez() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Spec_PPOPJ.PorezColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Porez' in table 'pl_Spec_PPOPJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Spec_PPOPJ.PorezColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Spec_PPOPJ.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_Spec_PPOPJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Spec_PPOPJ.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ozn_PD() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Spec_PPOPJ.Ozn_PDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ozn_PD' in table 'pl_Spec_PPOPJ' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Spec_PPOPJ.Ozn_PDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_Opst_ZiveeNull() As Boolean
            Return Me.IsNull(Me.tablepl_Spec_PPOPJ.Sif_Opst_ZiveeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_Opst_ZiveeNull()
            Me(Me.tablepl_Spec_PPOPJ.Sif_Opst_ZiveeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_OpstinaNull() As Boolean
            Return Me.IsNull(Me.tablepl_Spec_PPOPJ.Ime_OpstinaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_OpstinaNull()
            Me(Me.tablepl_Spec_PPOPJ.Ime_OpstinaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPorezNull() As Boolean
            Return Me.IsNull(Me.tablepl_Spec_PPOPJ.PorezColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPorezNull()
            Me(Me.tablepl_Spec_PPOPJ.PorezColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_Spec_PPOPJ.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_Spec_PPOPJ.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOzn_PDNull() As Boolean
            Return Me.IsNull(Me.tablepl_Spec_PPOPJ.Ozn_PDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOzn_PDNull()
            Me(Me.tablepl_Spec_PPOPJ.Ozn_PDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_Spec_PPODRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_Spec_PPOD As pl_Spec_PPODDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_Spec_PPOD = CType(Me.Table,pl_Spec_PPODDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Opst_Rab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Spec_PPOD.Sif_Opst_RabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Opst_Rab' in table 'pl_Spec_PPOD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Spec_PPOD.Sif_Opst_RabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Opstina() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Spec_PPOD.Ime_OpstinaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Opstina' in table 'pl_Spec_PPOD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Spec_PPOD.Ime_OpstinaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Porez() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Spec_PPOD.PorezColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Porez' in table 'pl_Spec_PPOD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Spec_PPOD.PorezColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Spec_PPOD.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_Spec_PPOD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Spec_PPOD.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ozn_PD() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Spec_PPOD.Ozn_PDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ozn_PD' in table 'pl_Spec_PPOD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Spec_PPOD.Ozn_PDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_Opst_RabNull() As Boolean
            Return Me.IsNull(Me.tablepl_Spec_PPOD.Sif_Opst_RabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_Opst_RabNull()
            Me(Me.tablepl_Spec_PPOD.Sif_Opst_RabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_OpstinaNull() As Boolean
            Return Me.IsNull(Me.tablepl_Spec_PPOD.Ime_OpstinaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_OpstinaNull()
            Me(Me.tablepl_Spec_PPOD.Ime_OpstinaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
End Class
