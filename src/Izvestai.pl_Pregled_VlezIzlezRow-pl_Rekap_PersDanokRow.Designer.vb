Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_Pregled_OtsustvaRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Kod() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Pregled_Otsustva.KodColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Kod' in table 'pl_Pregled_Otsustva' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Pregled_Otsustva.KodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Koef() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Pregled_Otsustva.KoefColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Koef' in table 'pl_Pregled_Otsustva' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Pregled_Otsustva.KoefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Komentar() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Pregled_Otsustva.KomentarColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Komentar' in table 'pl_Pregled_Otsustva' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Pregled_Otsustva.KomentarColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_RabNull() As Boolean
            Return Me.IsNull(Me.tablepl_Pregled_Otsustva.Sifra_RabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_RabNull()
            Me(Me.tablepl_Pregled_Otsustva.Sifra_RabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_Pregled_Otsustva.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_Pregled_Otsustva.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatum_OdNull() As Boolean
            Return Me.IsNull(Me.tablepl_Pregled_Otsustva.Datum_OdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatum_OdNull()
            Me(Me.tablepl_Pregled_Otsustva.Datum_OdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatum_DoNull() As Boolean
            Return Me.IsNull(Me.tablepl_Pregled_Otsustva.Datum_DoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatum_DoNull()
            Me(Me.tablepl_Pregled_Otsustva.Datum_DoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKodNull() As Boolean
            Return Me.IsNull(Me.tablepl_Pregled_Otsustva.KodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKodNull()
            Me(Me.tablepl_Pregled_Otsustva.KodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKoefNull() As Boolean
            Return Me.IsNull(Me.tablepl_Pregled_Otsustva.KoefColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKoefNull()
            Me(Me.tablepl_Pregled_Otsustva.KoefColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKomentarNull() As Boolean
            Return Me.IsNull(Me.tablepl_Pregled_Otsustva.KomentarColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKomentarNull()
            Me(Me.tablepl_Pregled_Otsustva.KomentarColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_Pregled_VlezIzlezRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_Pregled_VlezIzlez As pl_Pregled_VlezIzlezDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_Pregled_VlezIzlez = CType(Me.Table,pl_Pregled_VlezIzlezDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Rab() As Long
            Get
                Try 
                    Return CType(Me(Me.tablepl_Pregled_VlezIzlez.Sifra_RabColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Rab' in table 'pl_Pregled_VlezIzlez' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Pregled_VlezIzlez.Sifra_RabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Pregled_VlezIzlez.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_Pregled_VlezIzlez' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Pregled_VlezIzlez.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatOd() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_Pregled_VlezIzlez.DatOdColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatOd' in table 'pl_Pregled_VlezIzlez' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Pregled_VlezIzlez.DatOdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatDo() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_Pregled_VlezIzlez.DatDoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatDo' in table 'pl_Pregled_VlezIzlez' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Pregled_VlezIzlez.DatDoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Kod() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Pregled_VlezIzlez.KodColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Kod' in table 'pl_Pregled_VlezIzlez' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Pregled_VlezIzlez.KodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property So_UredOd() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Pregled_VlezIzlez.So_UredOdColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'So_UredOd' in table 'pl_Pregled_VlezIzlez' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Pregled_VlezIzlez.So_UredOdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property So_UredDo() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Pregled_VlezIzlez.So_UredDoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'So_UredDo' in table 'pl_Pregled_VlezIzlez' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Pregled_VlezIzlez.So_UredDoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SkrDat() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_Pregled_VlezIzlez.SkrDatColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SkrDat' in table 'pl_Pregled_VlezIzlez' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Pregled_VlezIzlez.SkrDatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_RabNull() As Boolean
            Return Me.IsNull(Me.tablepl_Pregled_VlezIzlez.Sifra_RabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_RabNull()
            Me(Me.tablepl_Pregled_VlezIzlez.Sifra_RabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_Pregled_VlezIzlez.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_Pregled_VlezIzlez.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatOdNull() As Boolean
            Return Me.IsNull(Me.tablepl_Pregled_VlezIzlez.DatOdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatOdNull()
            Me(Me.tablepl_Pregled_VlezIzlez.DatOdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatDoNull() As Boolean
            Return Me.IsNull(Me.tablepl_Pregled_VlezIzlez.DatDoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatDoNull()
            Me(Me.tablepl_Pregled_VlezIzlez.DatDoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKodNull() As Boolean
            Return Me.IsNull(Me.tablepl_Pregled_VlezIzlez.KodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKodNull()
            Me(Me.tablepl_Pregled_VlezIzlez.KodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSo_UredOdNull() As Boolean
            Return Me.IsNull(Me.tablepl_Pregled_VlezIzlez.So_UredOdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSo_UredOdNull()
            Me(Me.tablepl_Pregled_VlezIzlez.So_UredOdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSo_UredDoNull() As Boolean
            Return Me.IsNull(Me.tablepl_Pregled_VlezIzlez.So_UredDoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSo_UredDoNull()
            Me(Me.tablepl_Pregled_VlezIzlez.So_UredDoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSkrDatNull() As Boolean
            Return Me.IsNull(Me.tablepl_Pregled_VlezIzlez.SkrDatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSkrDatNull()
            Me(Me.tablepl_Pregled_VlezIzlez.SkrDatColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_Rekap_PersDanokRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_Rekap_PersDanok As pl_Rekap_PersDanokDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_Rekap_PersDanok = CType(Me.Table,pl_Rekap_PersDanokDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Opst_Zivee() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanok.Sif_Opst_ZiveeColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Opst_Zivee' in table 'pl_Rekap_PersDanok' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanok.Sif_Opst_ZiveeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Opstina() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanok.Ime_OpstinaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Opstina' in table 'pl_Rekap_PersDanok' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanok.Ime_OpstinaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Neto_Plata() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanok.Neto_PlataColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Neto_Plata' in table 'pl_Rekap_PersDanok' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanok.Neto_PlataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Br_Vrab() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanok.Br_VrabColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Br_Vrab' in table 'pl_Rekap_PersDanok' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanok.Br_VrabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Per_Dan() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanok.Per_DanColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Per_Dan' in table 'pl_Rekap_PersDanok' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanok.Per_DanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Neto_Osl() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanok.Neto_OslColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Neto_Osl' in table 'pl_Rekap_PersDanok' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanok.Neto_OslColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Br_Vrab_Osl() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanok.Br_Vrab_OslColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Br_Vrab_Osl' in table 'pl_Rekap_PersDanok' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanok.Br_Vrab_OslColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Per_Dan_Osl() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanok.Per_Dan_OslColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Per_Dan_Osl' in table 'pl_Rekap_PersDanok' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanok.Per_Dan_OslColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VkPersDan() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanok.VkPersDanColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VkPersDan' in table 'pl_Rekap_PersDanok' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanok.VkPersDanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Firma() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanok.Sifra_FirmaColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Firma' in table 'pl_Rekap_PersDanok' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanok.Sifra_FirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_Rekap_PersDanok.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_Rekap_PersDanok' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_Rekap_PersDanok.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_Opst_ZiveeNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanok.Sif_Opst_ZiveeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_Opst_ZiveeNull()
            Me(Me.tablepl_Rekap_PersDanok.Sif_Opst_ZiveeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_OpstinaNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanok.Ime_OpstinaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_OpstinaNull()
            Me(Me.tablepl_Rekap_PersDanok.Ime_OpstinaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNeto_PlataNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanok.Neto_PlataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNeto_PlataNull()
            Me(Me.tablepl_Rekap_PersDanok.Neto_PlataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBr_VrabNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanok.Br_VrabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBr_VrabNull()
            Me(Me.tablepl_Rekap_PersDanok.Br_VrabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPer_DanNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanok.Per_DanColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPer_DanNull()
            Me(Me.tablepl_Rekap_PersDanok.Per_DanColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNeto_OslNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanok.Neto_OslColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNeto_OslNull()
            Me(Me.tablepl_Rekap_PersDanok.Neto_OslColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBr_Vrab_OslNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanok.Br_Vrab_OslColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBr_Vrab_OslNull()
            Me(Me.tablepl_Rekap_PersDanok.Br_Vrab_OslColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPer_Dan_OslNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanok.Per_Dan_OslColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPer_Dan_OslNull()
            Me(Me.tablepl_Rekap_PersDanok.Per_Dan_OslColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVkPersDanNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanok.VkPersDanColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVkPersDanNull()
            Me(Me.tablepl_Rekap_PersDanok.VkPersDanColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_FirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanok.Sifra_FirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_FirmaNull()
            Me(Me.tablepl_Rekap_PersDanok.Sifra_FirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_Rekap_PersDanok.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_Rekap_PersDanok.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_SmetkaBankaRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_SmetkaBanka As pl_SmetkaBankaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_SmetkaBanka = CType(Me.Table,pl_SmetkaBankaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Rab() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_SmetkaBanka.Sifra_RabColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Rab' in table 'pl_SmetkaBanka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SmetkaBanka.Sifra_RabColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
