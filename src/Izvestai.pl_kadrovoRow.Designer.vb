Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_ObukiVrabRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Datum_Do() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObukiVrab.Datum_DoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Datum_Do' in table 'pl_ObukiVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObukiVrab.Datum_DoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Komentar() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObukiVrab.KomentarColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Komentar' in table 'pl_ObukiVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObukiVrab.KomentarColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mesto() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObukiVrab.MestoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mesto' in table 'pl_ObukiVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObukiVrab.MestoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObukiVrab.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_ObukiVrab.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeFirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObukiVrab.ImeFirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeFirmaNull()
            Me(Me.tablepl_ObukiVrab.ImeFirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOcenaNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObukiVrab.OcenaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOcenaNull()
            Me(Me.tablepl_ObukiVrab.OcenaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_ObukaNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObukiVrab.Sif_ObukaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_ObukaNull()
            Me(Me.tablepl_ObukiVrab.Sif_ObukaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_ObukaNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObukiVrab.Ime_ObukaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_ObukaNull()
            Me(Me.tablepl_ObukiVrab.Ime_ObukaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTip_ObukaNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObukiVrab.Tip_ObukaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTip_ObukaNull()
            Me(Me.tablepl_ObukiVrab.Tip_ObukaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatum_OdNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObukiVrab.Datum_OdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatum_OdNull()
            Me(Me.tablepl_ObukiVrab.Datum_OdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatum_DoNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObukiVrab.Datum_DoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatum_DoNull()
            Me(Me.tablepl_ObukiVrab.Datum_DoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKomentarNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObukiVrab.KomentarColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKomentarNull()
            Me(Me.tablepl_ObukiVrab.KomentarColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMestoNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObukiVrab.MestoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMestoNull()
            Me(Me.tablepl_ObukiVrab.MestoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_kadrovoRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_kadrovo As pl_kadrovoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_kadrovo = CType(Me.Table,pl_kadrovoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_rab() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_kadrovo.Sifra_rabColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_rab' in table 'pl_kadrovo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_kadrovo.Sifra_rabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_kadrovo.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_kadrovo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_kadrovo.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SIfra_Oe() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_kadrovo.SIfra_OeColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SIfra_Oe' in table 'pl_kadrovo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_kadrovo.SIfra_OeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mat_Br() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_kadrovo.Mat_BrColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mat_Br' in table 'pl_kadrovo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_kadrovo.Mat_BrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Adresa() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_kadrovo.AdresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adresa' in table 'pl_kadrovo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_kadrovo.AdresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Telefon_Mob() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_kadrovo.Telefon_MobColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Telefon_Mob' in table 'pl_kadrovo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_kadrovo.Telefon_MobColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeFirma() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_kadrovo.ImeFirmaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeFirma' in table 'pl_kadrovo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_kadrovo.ImeFirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_StrSprema() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_kadrovo.Ime_StrSpremaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_StrSprema' in table 'pl_kadrovo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_kadrovo.Ime_StrSpremaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_RabMesto() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_kadrovo.Ime_RabMestoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_RabMesto' in table 'pl_kadrovo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_kadrovo.Ime_RabMestoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Obraz() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_kadrovo.Ime_ObrazColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Obraz' in table 'pl_kadrovo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_kadrovo.Ime_ObrazColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_StsRabMesto() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_kadrovo.Ime_StsRabMestoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_StsRabMesto' in table 'pl_kadrovo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_kadrovo.Ime_StsRabMestoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Opstina() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_kadrovo.Ime_OpstinaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Opstina' in table 'pl_kadrovo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_kadrovo.Ime_OpstinaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeBanka() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_kadrovo.ImeBankaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeBanka' in table 'pl_kadrovo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_kadrovo.ImeBankaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_rabNull() As Boolean
            Return Me.IsNull(Me.tablepl_kadrovo.Sifra_rabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_rabNull()
            Me(Me.tablepl_kadrovo.Sifra_rabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_kadrovo.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_kadrovo.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSIfra_OeNull() As Boolean
            Return Me.IsNull(Me.tablepl_kadrovo.SIfra_OeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSIfra_OeNull()
            Me(Me.tablepl_kadrovo.SIfra_OeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMat_BrNull() As Boolean
            Return Me.IsNull(Me.tablepl_kadrovo.Mat_BrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMat_BrNull()
            Me(Me.tablepl_kadrovo.Mat_BrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAdresaNull() As Boolean
            Return Me.IsNull(Me.tablepl_kadrovo.AdresaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAdresaNull()
            Me(Me.tablepl_kadrovo.AdresaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTelefon_MobNull() As Boolean
            Return Me.IsNull(Me.tablepl_kadrovo.Telefon_MobColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTelefon_MobNull()
            Me(Me.tablepl_kadrovo.Telefon_MobColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeFirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_kadrovo.ImeFirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeFirmaNull()
            Me(Me.tablepl_kadrovo.ImeFirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_StrSpremaNull() As Boolean
            Return Me.IsNull(Me.tablepl_kadrovo.Ime_StrSpremaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_StrSpremaNull()
            Me(Me.tablepl_kadrovo.Ime_StrSpremaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_RabMestoNull() As Boolean
            Return Me.IsNull(Me.tablepl_kadrovo.Ime_RabMestoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_RabMestoNull()
            Me(Me.tablepl_kadrovo.Ime_RabMestoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_ObrazNull() As Boolean
            Return Me.IsNull(Me.tablepl_kadrovo.Ime_ObrazColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_ObrazNull()
            Me(Me.tablepl_kadrovo.Ime_ObrazColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_StsRabMestoNull() As Boolean
            Return Me.IsNull(Me.tablepl_kadrovo.Ime_StsRabMestoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_StsRabMestoNull()
            Me(Me.tablepl_kadrovo.Ime_StsRabMestoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_OpstinaNull() As Boolean
            Return Me.IsNull(Me.tablepl_kadrovo.Ime_OpstinaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_OpstinaNull()
            Me(Me.tablepl_kadrovo.Ime_OpstinaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeBankaNull() As Boolean
            Return Me.IsNull(Me.tablepl_kadrovo.ImeBankaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeBankaNull()
            Me(Me.tablepl_kadrovo.ImeBankaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_opremaRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_oprema As pl_opremaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_oprema = CType(Me.Table,pl_opremaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Rabot() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_oprema.Sif_RabotColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_oprema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_oprema.Sif_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_oprema.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_oprema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_oprema.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Oprema() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_oprema.Sif_OpremaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Oprema' in table 'pl_oprema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_oprema.Sif_OpremaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Kolicina() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_oprema.KolicinaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Kolicina' in table 'pl_oprema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_oprema.KolicinaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Broj() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_oprema.BrojColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Broj' in table 'pl_oprema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_oprema.BrojColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cena() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_oprema.CenaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Cena' in table 'pl_oprema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_oprema.CenaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatumProcenka() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_oprema.DatumProcenkaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatumProcenka' in table 'pl_oprema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_oprema.DatumProcenkaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_oprema.ImeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime' in table 'pl_oprema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_oprema.ImeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatumPredavanje() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_oprema.DatumPredavanjeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatumPredavanje' in table 'pl_oprema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_oprema.DatumPredavanjeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_oprema.Sif_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_RabotNull()
            Me(Me.tablepl_oprema.Sif_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_oprema.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_oprema.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_OpremaNull() As Boolean
            Return Me.IsNull(Me.tablepl_oprema.Sif_OpremaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_OpremaNull()
            Me(Me.tablepl_oprema.Sif_OpremaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKolicinaNull() As Boolean
            Return Me.IsNull(Me.tablepl_oprema.KolicinaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKolicinaNull()
            Me(Me.tablepl_oprema.KolicinaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBrojNull() As Boolean
            Return Me.IsNull(Me.tablepl_oprema.BrojColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBrojNull()
            Me(Me.tablepl_oprema.BrojColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
