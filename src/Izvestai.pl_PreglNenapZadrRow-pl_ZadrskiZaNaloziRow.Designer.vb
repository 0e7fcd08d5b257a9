Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_PreglNenapZadrRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_PreglNenapZadr As pl_PreglNenapZadrDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_PreglNenapZadr = CType(Me.Table,pl_PreglNenapZadrDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Rabot() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglNenapZadr.Sif_RabotColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_PreglNenapZadr' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglNenapZadr.Sif_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglNenapZadr.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_PreglNenapZadr' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglNenapZadr.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Zadr() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglNenapZadr.Sif_ZadrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Zadr' in table 'pl_PreglNenapZadr' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglNenapZadr.Sif_ZadrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeZadr() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglNenapZadr.ImeZadrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeZadr' in table 'pl_PreglNenapZadr' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglNenapZadr.ImeZadrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglNenapZadr.iznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'iznos' in table 'pl_PreglNenapZadr' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglNenapZadr.iznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglNenapZadr.Sif_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_RabotNull()
            Me(Me.tablepl_PreglNenapZadr.Sif_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglNenapZadr.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_PreglNenapZadr.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_ZadrNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglNenapZadr.Sif_ZadrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_ZadrNull()
            Me(Me.tablepl_PreglNenapZadr.Sif_ZadrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeZadrNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglNenapZadr.ImeZadrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeZadrNull()
            Me(Me.tablepl_PreglNenapZadr.ImeZadrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsiznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglNenapZadr.iznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetiznosNull()
            Me(Me.tablepl_PreglNenapZadr.iznosColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_ZadrskiZaNaloziRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_ZadrskiZaNalozi As pl_ZadrskiZaNaloziDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_ZadrskiZaNalozi = CType(Me.Table,pl_ZadrskiZaNaloziDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Zadr() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ZadrskiZaNalozi.Sif_ZadrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Zadr' in table 'pl_ZadrskiZaNalozi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ZadrskiZaNalozi.Sif_ZadrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Zadr() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ZadrskiZaNalozi.Ime_ZadrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Zadr' in table 'pl_ZadrskiZaNalozi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ZadrskiZaNalozi.Ime_ZadrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ZadrskiZaNalozi.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_ZadrskiZaNalozi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ZadrskiZaNalozi.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Dogovor_Br() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ZadrskiZaNalozi.Dogovor_BrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Dogovor_Br' in table 'pl_ZadrskiZaNalozi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ZadrskiZaNalozi.Dogovor_BrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Rabot() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ZadrskiZaNalozi.Sif_RabotColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_ZadrskiZaNalozi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ZadrskiZaNalozi.Sif_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ZadrskiZaNalozi.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_ZadrskiZaNalozi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ZadrskiZaNalozi.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Primatel() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ZadrskiZaNalozi.Sif_PrimatelColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Primatel' in table 'pl_ZadrskiZaNalozi' is DBNull" & _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ZadrskiZaNalozi.Sif_PrimatelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Smetka() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ZadrskiZaNalozi.SmetkaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Smetka' in table 'pl_ZadrskiZaNalozi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ZadrskiZaNalozi.SmetkaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeKup() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ZadrskiZaNalozi.ImeKupColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeKup' in table 'pl_ZadrskiZaNalozi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ZadrskiZaNalozi.ImeKupColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_ZadrskiZaNalozi.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_ZadrskiZaNalozi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ZadrskiZaNalozi.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_ZadrNull() As Boolean
            Return Me.IsNull(Me.tablepl_ZadrskiZaNalozi.Sif_ZadrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_ZadrNull()
            Me(Me.tablepl_ZadrskiZaNalozi.Sif_ZadrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_ZadrNull() As Boolean
            Return Me.IsNull(Me.tablepl_ZadrskiZaNalozi.Ime_ZadrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_ZadrNull()
            Me(Me.tablepl_ZadrskiZaNalozi.Ime_ZadrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_ZadrskiZaNalozi.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_ZadrskiZaNalozi.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDogovor_BrNull() As Boolean
            Return Me.IsNull(Me.tablepl_ZadrskiZaNalozi.Dogovor_BrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDogovor_BrNull()
            Me(Me.tablepl_ZadrskiZaNalozi.Dogovor_BrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_ZadrskiZaNalozi.Sif_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_RabotNull()
            Me(Me.tablepl_ZadrskiZaNalozi.Sif_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_ZadrskiZaNalozi.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_ZadrskiZaNalozi.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_PrimatelNull() As Boolean
            Return Me.IsNull(Me.tablepl_ZadrskiZaNalozi.Sif_PrimatelColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_PrimatelNull()
            Me(Me.tablepl_ZadrskiZaNalozi.Sif_PrimatelColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSmetkaNull() As Boolean
            Return Me.IsNull(Me.tablepl_ZadrskiZaNalozi.SmetkaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSmetkaNull()
            Me(Me.tablepl_ZadrskiZaNalozi.SmetkaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeKupNull() As Boolean
            Return Me.IsNull(Me.tablepl_ZadrskiZaNalozi.ImeKupColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeKupNull()
            Me(Me.tablepl_ZadrskiZaNalozi.ImeKupColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_ZadrskiZaNalozi.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_ZadrskiZaNalozi.IznosColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_DanociZaKniziRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_DanociZaKnizi As pl_DanociZaKniziDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_DanociZaKnizi = CType(Me.Table,pl_DanociZaKniziDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Oe() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_DanociZaKnizi.Sifra_OeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Oe' in table 'pl_DanociZaKnizi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DanociZaKnizi.Sifra_OeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeOrg() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_DanociZaKnizi.ImeOrgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeOrg' in table 'pl_DanociZaKnizi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DanociZaKnizi.ImeOrgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Rabot() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_DanociZaKnizi.Sif_RabotColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_DanociZaKnizi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DanociZaKnizi.Sif_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_DanociZaKnizi.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_DanociZaKnizi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DanociZaKnizi.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Neto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_DanociZaKnizi.NetoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Neto' in table 'pl_DanociZaKnizi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DanociZaKnizi.NetoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_DanociZaKnizi.PDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PD' in table 'pl_DanociZaKnizi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DanociZaKnizi.PDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PIO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_DanociZaKnizi.PIOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PIO' in table 'pl_DanociZaKnizi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DanociZaKnizi.PIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Zdr() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_DanociZaKnizi.ZdrColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Zdr' in table 'pl_DanociZaKnizi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DanociZaKnizi.ZdrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vrab() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_DanociZaKnizi.VrabColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vrab' in table 'pl_DanociZaKnizi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DanociZaKnizi.VrabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Dopol_Zdr() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_DanociZaKnizi.Dopol_ZdrColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Dopol_Zdr' in table 'pl_DanociZaKnizi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DanociZaKnizi.Dopol_ZdrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Komora_Dr() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_DanociZaKnizi.Komora_DrColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Komora_Dr' in table 'pl_DanociZaKnizi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DanociZaKnizi.Komora_DrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Komora_Rm() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_DanociZaKnizi.Komora_RmColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Komora_Rm' in table 'pl_DanociZaKnizi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DanociZaKnizi.Komora_RmColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vodostop() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_DanociZaKnizi.VodostopColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vodostop' in table 'pl_DanociZaKnizi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DanociZaKnizi.VodostopColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PD_Osl() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_DanociZaKnizi.PD_OslColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PD_Osl' in table 'pl_DanociZaKnizi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DanociZaKnizi.PD_OslColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Zdr_Osl() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_DanociZaKnizi.Zdr_OslColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Zdr_Osl' in table 'pl_DanociZaKnizi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_DanociZaKnizi.Zdr_OslColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
