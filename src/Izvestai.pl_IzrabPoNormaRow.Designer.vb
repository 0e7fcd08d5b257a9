Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_rekapsatiRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBoleduvanjeFondNull()
            Me(Me.tablepl_rekapsati.BoleduvanjeFondColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNeopravdanoNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapsati.NeopravdanoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNeopravdanoNull()
            Me(Me.tablepl_rekapsati.NeopravdanoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDrugoNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapsati.DrugoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDrugoNull()
            Me(Me.tablepl_rekapsati.DrugoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBrRabDenNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapsati.BrRabDenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBrRabDenNull()
            Me(Me.tablepl_rekapsati.BrRabDenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRedSatiBezKartNull() As Boolean
            Return Me.IsNull(Me.tablepl_rekapsati.RedSatiBezKartColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRedSatiBezKartNull()
            Me(Me.tablepl_rekapsati.RedSatiBezKartColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_IzrabPoNormaRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_IzrabPoNorma As pl_IzrabPoNormaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_IzrabPoNorma = CType(Me.Table,pl_IzrabPoNormaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_rabot() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNorma.Sif_rabotColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_rabot' in table 'pl_IzrabPoNorma' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNorma.Sif_rabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNorma.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_IzrabPoNorma' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNorma.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Datum() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNorma.DatumColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Datum' in table 'pl_IzrabPoNorma' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNorma.DatumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Smena() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNorma.Sifra_SmenaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Smena' in table 'pl_IzrabPoNorma' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNorma.Sifra_SmenaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Broj_RabN() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNorma.Broj_RabNColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Broj_RabN' in table 'pl_IzrabPoNorma' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNorma.Broj_RabNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Art() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNorma.Sifra_ArtColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Art' in table 'pl_IzrabPoNorma' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNorma.Sifra_ArtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeArt() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNorma.ImeArtColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeArt' in table 'pl_IzrabPoNorma' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNorma.ImeArtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Oper() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNorma.Sif_OperColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Oper' in table 'pl_IzrabPoNorma' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNorma.Sif_OperColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeOper() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNorma.ImeOperColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeOper' in table 'pl_IzrabPoNorma' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNorma.ImeOperColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IzrabKolic() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNorma.IzrabKolicColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IzrabKolic' in table 'pl_IzrabPoNorma' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNorma.IzrabKolicColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VremeZastoj() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNorma.VremeZastojColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VremeZastoj' in table 'pl_IzrabPoNorma' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNorma.VremeZastojColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PricinaZastoj() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNorma.PricinaZastojColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PricinaZastoj' in table 'pl_IzrabPoNorma' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNorma.PricinaZastojColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PresmIznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNorma.PresmIznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PresmIznos' in table 'pl_IzrabPoNorma' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNorma.PresmIznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_OperGR() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNorma.Sif_OperGRColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_OperGR' in table 'pl_IzrabPoNorma' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNorma.Sif_OperGRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_rabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNorma.Sif_rabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_rabotNull()
            Me(Me.tablepl_IzrabPoNorma.Sif_rabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNorma.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_IzrabPoNorma.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNorma.DatumColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumNull()
            Me(Me.tablepl_IzrabPoNorma.DatumColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_SmenaNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNorma.Sifra_SmenaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_SmenaNull()
            Me(Me.tablepl_IzrabPoNorma.Sifra_SmenaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBroj_RabNNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNorma.Broj_RabNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBroj_RabNNull()
            Me(Me.tablepl_IzrabPoNorma.Broj_RabNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_ArtNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNorma.Sifra_ArtColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_ArtNull()
            Me(Me.tablepl_IzrabPoNorma.Sifra_ArtColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeArtNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNorma.ImeArtColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeArtNull()
            Me(Me.tablepl_IzrabPoNorma.ImeArtColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_OperNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNorma.Sif_OperColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_OperNull()
            Me(Me.tablepl_IzrabPoNorma.Sif_OperColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeOperNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNorma.ImeOperColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeOperNull()
            Me(Me.tablepl_IzrabPoNorma.ImeOperColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzrabKolicNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNorma.IzrabKolicColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzrabKolicNull()
            Me(Me.tablepl_IzrabPoNorma.IzrabKolicColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVremeZastojNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNorma.VremeZastojColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVremeZastojNull()
            Me(Me.tablepl_IzrabPoNorma.VremeZastojColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPricinaZastojNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNorma.PricinaZastojColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPricinaZastojNull()
            Me(Me.tablepl_IzrabPoNorma.PricinaZastojColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPresmIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNorma.PresmIznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPresmIznosNull()
            Me(Me.tablepl_IzrabPoNorma.PresmIznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_OperGRNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNorma.Sif_OperGRColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_OperGRNull()
            Me(Me.tablepl_IzrabPoNorma.Sif_OperGRColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_IzrabPoNormaZbirnoRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_IzrabPoNormaZbirno As pl_IzrabPoNormaZbirnoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_IzrabPoNormaZbirno = CType(Me.Table,pl_IzrabPoNormaZbirnoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property rbr() As Long
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaZbirno.rbrColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'rbr' in table 'pl_IzrabPoNormaZbirno' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaZbirno.rbrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_rabot() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaZbirno.Sif_rabotColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_rabot' in table 'pl_IzrabPoNormaZbirno' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaZbirno.Sif_rabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaZbirno.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_IzrabPoNormaZbirno' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaZbirno.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RabDena() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaZbirno.RabDenaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RabDena' in table 'pl_IzrabPoNormaZbirno' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaZbirno.RabDenaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaZbirno.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_IzrabPoNormaZbirno' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaZbirno.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Kolic() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaZbirno.KolicColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Kolic' in table 'pl_IzrabPoNormaZbirno' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaZbirno.KolicColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VremeZastoj() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaZbirno.VremeZastojColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VremeZastoj' in table 'pl_IzrabPoNormaZbirno' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaZbirno.VremeZastojColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ucinok() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaZbirno.UcinokColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ucinok' in table 'pl_IzrabPoNormaZbirno' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaZbirno.UcinokColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Firma() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaZbirno.Sifra_FirmaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Firma' in table 'pl_IzrabPoNormaZbirno' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaZbirno.Sifra_FirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prazna() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaZbirno.PraznaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Prazna' in table 'pl_IzrabPoNormaZbirno' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaZbirno.PraznaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Korekcija() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaZbirno.KorekcijaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Korekcija' in table 'pl_IzrabPoNormaZbirno' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaZbirno.KorekcijaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Grupa() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaZbirno.GrupaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Grupa' in table 'pl_IzrabPoNormaZbirno' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaZbirno.GrupaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrbrNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaZbirno.rbrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrbrNull()
            Me(Me.tablepl_IzrabPoNormaZbirno.rbrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_rabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaZbirno.Sif_rabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_rabotNull()
            Me(Me.tablepl_IzrabPoNormaZbirno.Sif_rabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaZbirno.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_IzrabPoNormaZbirno.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRabDenaNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaZbirno.RabDenaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRabDenaNull()
            Me(Me.tablepl_IzrabPoNormaZbirno.RabDenaColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
