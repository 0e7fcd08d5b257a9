Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_PreglStazKartVrabRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_RabNull()
            Me(Me.tablepl_PreglStazKartVrab.Sifra_RabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumOdNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglStazKartVrab.DatumOdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumOdNull()
            Me(Me.tablepl_PreglStazKartVrab.DatumOdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumDoNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglStazKartVrab.DatumDoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumDoNull()
            Me(Me.tablepl_PreglStazKartVrab.DatumDoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsZabeleskaNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglStazKartVrab.ZabeleskaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetZabeleskaNull()
            Me(Me.tablepl_PreglStazKartVrab.ZabeleskaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_SpisokBonoviPrevozRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_SpisokBonoviPrevoz As pl_SpisokBonoviPrevozDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_SpisokBonoviPrevoz = CType(Me.Table,pl_SpisokBonoviPrevozDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Rab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokBonoviPrevoz.Sifra_RabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Rab' in table 'pl_SpisokBonoviPrevoz' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokBonoviPrevoz.Sifra_RabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokBonoviPrevoz.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_SpisokBonoviPrevoz' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokBonoviPrevoz.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Bonovi() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokBonoviPrevoz.BonoviColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Bonovi' in table 'pl_SpisokBonoviPrevoz' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokBonoviPrevoz.BonoviColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prevoz() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokBonoviPrevoz.PrevozColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Prevoz' in table 'pl_SpisokBonoviPrevoz' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokBonoviPrevoz.PrevozColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_RabNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokBonoviPrevoz.Sifra_RabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_RabNull()
            Me(Me.tablepl_SpisokBonoviPrevoz.Sifra_RabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokBonoviPrevoz.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_SpisokBonoviPrevoz.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBonoviNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokBonoviPrevoz.BonoviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBonoviNull()
            Me(Me.tablepl_SpisokBonoviPrevoz.BonoviColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrevozNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokBonoviPrevoz.PrevozColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrevozNull()
            Me(Me.tablepl_SpisokBonoviPrevoz.PrevozColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_RekapPlataKSRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_RekapPlataKS As pl_RekapPlataKSDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_RekapPlataKS = CType(Me.Table,pl_RekapPlataKSDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sto() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlataKS.StoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sto' in table 'pl_RekapPlataKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlataKS.StoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlataKS.SifraColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra' in table 'pl_RekapPlataKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlataKS.SifraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Naziv() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlataKS.NazivColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Naziv' in table 'pl_RekapPlataKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlataKS.NazivColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Procent() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlataKS.ProcentColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Procent' in table 'pl_RekapPlataKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlataKS.ProcentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sati() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlataKS.SatiColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sati' in table 'pl_RekapPlataKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlataKS.SatiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlataKS.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_RekapPlataKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlataKS.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlataKS.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_RekapPlataKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlataKS.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapPlataKS.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_RekapPlataKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapPlataKS.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStoNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlataKS.StoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStoNull()
            Me(Me.tablepl_RekapPlataKS.StoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifraNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlataKS.SifraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifraNull()
            Me(Me.tablepl_RekapPlataKS.SifraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazivNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlataKS.NazivColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazivNull()
            Me(Me.tablepl_RekapPlataKS.NazivColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProcentNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlataKS.ProcentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProcentNull()
            Me(Me.tablepl_RekapPlataKS.ProcentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSatiNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlataKS.SatiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSatiNull()
            Me(Me.tablepl_RekapPlataKS.SatiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlataKS.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_RekapPlataKS.IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlataKS.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_RekapPlataKS.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_RekapPlataKS.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_RekapPlataKS.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_Rekap_PersDanokKSRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_Rekap_PersDanokKS As pl_Rekap_PersDanokKSDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_Rekap_PersDanokKS = CType(Me.Table,pl_Rekap_PersDanokKSDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Opst_Zivee() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokKS.Sif_Opst_ZiveeColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Opst_Zivee' in table 'pl_Rekap_PersDanokKS' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokKS.Sif_Opst_ZiveeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Opstina() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokKS.Ime_OpstinaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Opstina' in table 'pl_Rekap_PersDanokKS' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokKS.Ime_OpstinaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Neto_Plata() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokKS.Neto_PlataColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Neto_Plata' in table 'pl_Rekap_PersDanokKS' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokKS.Neto_PlataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Br_Vrab() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokKS.Br_VrabColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Br_Vrab' in table 'pl_Rekap_PersDanokKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokKS.Br_VrabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Per_Dan() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokKS.Per_DanColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Per_Dan' in table 'pl_Rekap_PersDanokKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokKS.Per_DanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Neto_Osl() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokKS.Neto_OslColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Neto_Osl' in table 'pl_Rekap_PersDanokKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokKS.Neto_OslColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Br_Vrab_Osl() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokKS.Br_Vrab_OslColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Br_Vrab_Osl' in table 'pl_Rekap_PersDanokKS' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokKS.Br_Vrab_OslColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Per_Dan_Osl() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokKS.Per_Dan_OslColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Per_Dan_Osl' in table 'pl_Rekap_PersDanokKS' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokKS.Per_Dan_OslColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VkPersDan() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokKS.VkPersDanColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VkPersDan' in table 'pl_Rekap_PersDanokKS' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokKS.VkPersDanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Firma() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokKS.Sifra_FirmaColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Firma' in table 'pl_Rekap_PersDanokKS' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokKS.Sifra_FirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanokKS.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_Rekap_PersDanokKS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanokKS.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_Opst_ZiveeNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokKS.Sif_Opst_ZiveeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_Opst_ZiveeNull()
            Me(Me.tablepl_Rekap_PersDanokKS.Sif_Opst_ZiveeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_OpstinaNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokKS.Ime_OpstinaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_OpstinaNull()
            Me(Me.tablepl_Rekap_PersDanokKS.Ime_OpstinaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNeto_PlataNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokKS.Neto_PlataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNeto_PlataNull()
            Me(Me.tablepl_Rekap_PersDanokKS.Neto_PlataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBr_VrabNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokKS.Br_VrabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBr_VrabNull()
            Me(Me.tablepl_Rekap_PersDanokKS.Br_VrabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPer_DanNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokKS.Per_DanColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPer_DanNull()
            Me(Me.tablepl_Rekap_PersDanokKS.Per_DanColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNeto_OslNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokKS.Neto_OslColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNeto_OslNull()
            Me(Me.tablepl_Rekap_PersDanokKS.Neto_OslColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBr_Vrab_OslNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokKS.Br_Vrab_OslColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBr_Vrab_OslNull()
            Me(Me.tablepl_Rekap_PersDanokKS.Br_Vrab_OslColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPer_Dan_OslNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokKS.Per_Dan_OslColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPer_Dan_OslNull()
            Me(Me.tablepl_Rekap_PersDanokKS.Per_Dan_OslColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVkPersDanNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokKS.VkPersDanColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVkPersDanNull()
            Me(Me.tablepl_Rekap_PersDanokKS.VkPersDanColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_FirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokKS.Sifra_FirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_FirmaNull()
            Me(Me.tablepl_Rekap_PersDanokKS.Sifra_FirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanokKS.GodMesColumn)
        End Function
        
    End Class
    
End Class
