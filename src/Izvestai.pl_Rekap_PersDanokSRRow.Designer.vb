Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_DanociZaKniziRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_DanociZaKnizi.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_DanociZaKnizi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DanociZaKnizi.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Bruto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_DanociZaKnizi.BrutoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Bruto' in table 'pl_DanociZaKnizi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DanociZaKnizi.BrutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_OeNull() As Boolean
            Return Me.IsNull(Me.tablepl_DanociZaKnizi.Sifra_OeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_OeNull()
            Me(Me.tablepl_DanociZaKnizi.Sifra_OeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeOrgNull() As Boolean
            Return Me.IsNull(Me.tablepl_DanociZaKnizi.ImeOrgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeOrgNull()
            Me(Me.tablepl_DanociZaKnizi.ImeOrgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_DanociZaKnizi.Sif_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_RabotNull()
            Me(Me.tablepl_DanociZaKnizi.Sif_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_DanociZaKnizi.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_DanociZaKnizi.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNetoNull() As Boolean
            Return Me.IsNull(Me.tablepl_DanociZaKnizi.NetoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNetoNull()
            Me(Me.tablepl_DanociZaKnizi.NetoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPDNull() As Boolean
            Return Me.IsNull(Me.tablepl_DanociZaKnizi.PDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPDNull()
            Me(Me.tablepl_DanociZaKnizi.PDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPIONull() As Boolean
            Return Me.IsNull(Me.tablepl_DanociZaKnizi.PIOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPIONull()
            Me(Me.tablepl_DanociZaKnizi.PIOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsZdrNull() As Boolean
            Return Me.IsNull(Me.tablepl_DanociZaKnizi.ZdrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetZdrNull()
            Me(Me.tablepl_DanociZaKnizi.ZdrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVrabNull() As Boolean
            Return Me.IsNull(Me.tablepl_DanociZaKnizi.VrabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVrabNull()
            Me(Me.tablepl_DanociZaKnizi.VrabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDopol_ZdrNull() As Boolean
            Return Me.IsNull(Me.tablepl_DanociZaKnizi.Dopol_ZdrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDopol_ZdrNull()
            Me(Me.tablepl_DanociZaKnizi.Dopol_ZdrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKomora_DrNull() As Boolean
            Return Me.IsNull(Me.tablepl_DanociZaKnizi.Komora_DrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKomora_DrNull()
            Me(Me.tablepl_DanociZaKnizi.Komora_DrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKomora_RmNull() As Boolean
            Return Me.IsNull(Me.tablepl_DanociZaKnizi.Komora_RmColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKomora_RmNull()
            Me(Me.tablepl_DanociZaKnizi.Komora_RmColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVodostopNull() As Boolean
            Return Me.IsNull(Me.tablepl_DanociZaKnizi.VodostopColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVodostopNull()
            Me(Me.tablepl_DanociZaKnizi.VodostopColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPD_OslNull() As Boolean
            Return Me.IsNull(Me.tablepl_DanociZaKnizi.PD_OslColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPD_OslNull()
            Me(Me.tablepl_DanociZaKnizi.PD_OslColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsZdr_OslNull() As Boolean
            Return Me.IsNull(Me.tablepl_DanociZaKnizi.Zdr_OslColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetZdr_OslNull()
            Me(Me.tablepl_DanociZaKnizi.Zdr_OslColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_DanociZaKnizi.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_DanociZaKnizi.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBrutoNull() As Boolean
            Return Me.IsNull(Me.tablepl_DanociZaKnizi.BrutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBrutoNull()
            Me(Me.tablepl_DanociZaKnizi.BrutoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_Rekap_PersDanokSRRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_Rekap_PersDanokSR As pl_Rekap_PersDanokSRDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_Rekap_PersDanokSR = CType(Me.Table,pl_Rekap_PersDanokSRDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Opst_Zivee() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokSR.Sif_Opst_ZiveeColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Opst_Zivee' in table 'pl_Rekap_PersDanokSR' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokSR.Sif_Opst_ZiveeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Opstina() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokSR.Ime_OpstinaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Opstina' in table 'pl_Rekap_PersDanokSR' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokSR.Ime_OpstinaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Neto_Plata() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokSR.Neto_PlataColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Neto_Plata' in table 'pl_Rekap_PersDanokSR' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokSR.Neto_PlataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Br_Vrab() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokSR.Br_VrabColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Br_Vrab' in table 'pl_Rekap_PersDanokSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokSR.Br_VrabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Per_Dan() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokSR.Per_DanColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Per_Dan' in table 'pl_Rekap_PersDanokSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokSR.Per_DanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Neto_Osl() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokSR.Neto_OslColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Neto_Osl' in table 'pl_Rekap_PersDanokSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokSR.Neto_OslColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Br_Vrab_Osl() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokSR.Br_Vrab_OslColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Br_Vrab_Osl' in table 'pl_Rekap_PersDanokSR' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokSR.Br_Vrab_OslColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Per_Dan_Osl() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokSR.Per_Dan_OslColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Per_Dan_Osl' in table 'pl_Rekap_PersDanokSR' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokSR.Per_Dan_OslColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VkPersDan() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokSR.VkPersDanColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VkPersDan' in table 'pl_Rekap_PersDanokSR' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokSR.VkPersDanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Firma() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokSR.Sifra_FirmaColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Firma' in table 'pl_Rekap_PersDanokSR' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokSR.Sifra_FirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokSR.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_Rekap_PersDanokSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokSR.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Zdr() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokSR.ZdrColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Zdr' in table 'pl_Rekap_PersDanokSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokSR.ZdrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SkaPD() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokSR.SkaPDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SkaPD' in table 'pl_Rekap_PersDanokSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokSR.SkaPDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SkaZdr() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokSR.SkaZdrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SkaZdr' in table 'pl_Rekap_PersDanokSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokSR.SkaZdrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_Opst_ZiveeNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokSR.Sif_Opst_ZiveeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_Opst_ZiveeNull()
            Me(Me.tablepl_Rekap_PersDanokSR.Sif_Opst_ZiveeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_OpstinaNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokSR.Ime_OpstinaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_OpstinaNull()
            Me(Me.tablepl_Rekap_PersDanokSR.Ime_OpstinaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNeto_PlataNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokSR.Neto_PlataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNeto_PlataNull()
            Me(Me.tablepl_Rekap_PersDanokSR.Neto_PlataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBr_VrabNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokSR.Br_VrabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBr_VrabNull()
            Me(Me.tablepl_Rekap_PersDanokSR.Br_VrabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPer_DanNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokSR.Per_DanColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPer_DanNull()
            Me(Me.tablepl_Rekap_PersDanokSR.Per_DanColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNeto_OslNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokSR.Neto_OslColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNeto_OslNull()
            Me(Me.tablepl_Rekap_PersDanokSR.Neto_OslColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBr_Vrab_OslNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokSR.Br_Vrab_OslColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBr_Vrab_OslNull()
            Me(Me.tablepl_Rekap_PersDanokSR.Br_Vrab_OslColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPer_Dan_OslNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokSR.Per_Dan_OslColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPer_Dan_OslNull()
            Me(Me.tablepl_Rekap_PersDanokSR.Per_Dan_OslColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVkPersDanNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokSR.VkPersDanColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVkPersDanNull()
            Me(Me.tablepl_Rekap_PersDanokSR.VkPersDanColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_FirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokSR.Sifra_FirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_FirmaNull()
            Me(Me.tablepl_Rekap_PersDanokSR.Sifra_FirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokSR.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_Rekap_PersDanokSR.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsZdrNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokSR.ZdrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetZdrNull()
            Me(Me.tablepl_Rekap_PersDanokSR.ZdrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSkaPDNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokSR.SkaPDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSkaPDNull()
            Me(Me.tablepl_Rekap_PersDanokSR.SkaPDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSkaZdrNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokSR.SkaZdrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSkaZdrNull()
            Me(Me.tablepl_Rekap_PersDanokSR.SkaZdrColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_VozrastVraboteniRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_VozrastVraboteni As pl_VozrastVraboteniDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_VozrastVraboteni = CType(Me.Table,pl_VozrastVraboteniDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rbr() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_VozrastVraboteni.RbrColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Rbr' in table 'pl_VozrastVraboteni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_VozrastVraboteni.RbrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeKolona() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_VozrastVraboteni.ImeKolonaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeKolona' in table 'pl_VozrastVraboteni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_VozrastVraboteni.ImeKolonaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_VozrastVraboteni.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_VozrastVraboteni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_VozrastVraboteni.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Br_Rabot() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_VozrastVraboteni.Br_RabotColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Br_Rabot' in table 'pl_VozrastVraboteni' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_VozrastVraboteni.Br_RabotColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
