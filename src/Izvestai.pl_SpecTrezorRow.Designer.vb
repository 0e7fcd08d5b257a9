Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_PromenaStazRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBr_OdjaveniNull() As Boolean
            Return Me.IsNull(Me.tablepl_PromenaStaz.Br_OdjaveniColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBr_OdjaveniNull()
            Me(Me.tablepl_PromenaStaz.Br_OdjaveniColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBr_PrijaveniOdjaveniNull() As Boolean
            Return Me.IsNull(Me.tablepl_PromenaStaz.Br_PrijaveniOdjaveniColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBr_PrijaveniOdjaveniNull()
            Me(Me.tablepl_PromenaStaz.Br_PrijaveniOdjaveniColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_SpecTrezorRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_SpecTrezor As pl_SpecTrezorDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_SpecTrezor = CType(Me.Table,pl_SpecTrezorDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Smetka() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpecTrezor.SmetkaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Smetka' in table 'pl_SpecTrezor' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpecTrezor.SmetkaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RKB() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpecTrezor.RKBColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RKB' in table 'pl_SpecTrezor' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpecTrezor.RKBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Konto() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpecTrezor.KontoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Konto' in table 'pl_SpecTrezor' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpecTrezor.KontoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Programa() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpecTrezor.ProgramaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Programa' in table 'pl_SpecTrezor' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpecTrezor.ProgramaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Folio() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpecTrezor.FolioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Folio' in table 'pl_SpecTrezor' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpecTrezor.FolioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Danocen() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpecTrezor.DanocenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Danocen' in table 'pl_SpecTrezor' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpecTrezor.DanocenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nacin() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpecTrezor.NacinColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Nacin' in table 'pl_SpecTrezor' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpecTrezor.NacinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Obrazec() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpecTrezor.ObrazecColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Obrazec' in table 'pl_SpecTrezor' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpecTrezor.ObrazecColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpecTrezor.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_SpecTrezor' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpecTrezor.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ziro() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpecTrezor.ZiroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ziro' in table 'pl_SpecTrezor' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpecTrezor.ZiroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Naziv() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpecTrezor.NazivColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Naziv' in table 'pl_SpecTrezor' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpecTrezor.NazivColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSmetkaNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpecTrezor.SmetkaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSmetkaNull()
            Me(Me.tablepl_SpecTrezor.SmetkaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRKBNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpecTrezor.RKBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRKBNull()
            Me(Me.tablepl_SpecTrezor.RKBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKontoNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpecTrezor.KontoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKontoNull()
            Me(Me.tablepl_SpecTrezor.KontoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProgramaNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpecTrezor.ProgramaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProgramaNull()
            Me(Me.tablepl_SpecTrezor.ProgramaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFolioNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpecTrezor.FolioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFolioNull()
            Me(Me.tablepl_SpecTrezor.FolioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDanocenNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpecTrezor.DanocenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDanocenNull()
            Me(Me.tablepl_SpecTrezor.DanocenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNacinNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpecTrezor.NacinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNacinNull()
            Me(Me.tablepl_SpecTrezor.NacinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsObrazecNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpecTrezor.ObrazecColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetObrazecNull()
            Me(Me.tablepl_SpecTrezor.ObrazecColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpecTrezor.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_SpecTrezor.IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsZiroNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpecTrezor.ZiroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetZiroNull()
            Me(Me.tablepl_SpecTrezor.ZiroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazivNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpecTrezor.NazivColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazivNull()
            Me(Me.tablepl_SpecTrezor.NazivColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_rekapsatiRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_rekapsati As pl_rekapsatiDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_rekapsati = CType(Me.Table,pl_rekapsatiDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Rabot() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapsati.Sif_RabotColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_rekapsati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapsati.Sif_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapsati.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_rekapsati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapsati.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RedovniCasovi() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapsati.RedovniCasoviColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RedovniCasovi' in table 'pl_rekapsati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapsati.RedovniCasoviColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NokniCasovi() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapsati.NokniCasoviColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NokniCasovi' in table 'pl_rekapsati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapsati.NokniCasoviColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PraznikCasoviDen() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapsati.PraznikCasoviDenColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PraznikCasoviDen' in table 'pl_rekapsati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapsati.PraznikCasoviDenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PraznikCasoviNok() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapsati.PraznikCasoviNokColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PraznikCasoviNok' in table 'pl_rekapsati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapsati.PraznikCasoviNokColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Privatno() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapsati.PrivatnoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Privatno' in table 'pl_rekapsati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapsati.PrivatnoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodOdmor() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapsati.GodOdmorColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodOdmor' in table 'pl_rekapsati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapsati.GodOdmorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrekuvremeniCasovi() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapsati.PrekuvremeniCasoviColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrekuvremeniCasovi' in table 'pl_rekapsati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapsati.PrekuvremeniCasoviColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SluzbenPat() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapsati.SluzbenPatColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SluzbenPat' in table 'pl_rekapsati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapsati.SluzbenPatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Boleduvanje() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapsati.BoleduvanjeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Boleduvanje' in table 'pl_rekapsati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapsati.BoleduvanjeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BoleduvanjeFond() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapsati.BoleduvanjeFondColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BoleduvanjeFond' in table 'pl_rekapsati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapsati.BoleduvanjeFondColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Neopravdano() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapsati.NeopravdanoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Neopravdano' in table 'pl_rekapsati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapsati.NeopravdanoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Drugo() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapsati.DrugoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Drugo' in table 'pl_rekapsati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapsati.DrugoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BrRabDen() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapsati.BrRabDenColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BrRabDen' in table 'pl_rekapsati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapsati.BrRabDenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RedSatiBezKart() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_rekapsati.RedSatiBezKartColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RedSatiBezKart' in table 'pl_rekapsati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_rekapsati.RedSatiBezKartColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapsati.Sif_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_RabotNull()
            Me(Me.tablepl_rekapsati.Sif_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapsati.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_rekapsati.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRedovniCasoviNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapsati.RedovniCasoviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRedovniCasoviNull()
            Me(Me.tablepl_rekapsati.RedovniCasoviColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNokniCasoviNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapsati.NokniCasoviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNokniCasoviNull()
            Me(Me.tablepl_rekapsati.NokniCasoviColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPraznikCasoviDenNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapsati.PraznikCasoviDenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPraznikCasoviDenNull()
            Me(Me.tablepl_rekapsati.PraznikCasoviDenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPraznikCasoviNokNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapsati.PraznikCasoviNokColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPraznikCasoviNokNull()
            Me(Me.tablepl_rekapsati.PraznikCasoviNokColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrivatnoNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapsati.PrivatnoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrivatnoNull()
            Me(Me.tablepl_rekapsati.PrivatnoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodOdmorNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapsati.GodOdmorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodOdmorNull()
            Me(Me.tablepl_rekapsati.GodOdmorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrekuvremeniCasoviNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapsati.PrekuvremeniCasoviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrekuvremeniCasoviNull()
            Me(Me.tablepl_rekapsati.PrekuvremeniCasoviColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSluzbenPatNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapsati.SluzbenPatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSluzbenPatNull()
            Me(Me.tablepl_rekapsati.SluzbenPatColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBoleduvanjeNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapsati.BoleduvanjeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBoleduvanjeNull()
            Me(Me.tablepl_rekapsati.BoleduvanjeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBoleduvanjeFondNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapsati.BoleduvanjeFondColumn)
        End Function
        
    End Class
    
End Class
