Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_KartDrIsplatiRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_rabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartDrIsplati.Sif_rabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_rabotNull()
            Me(Me.tablepl_KartDrIsplati.Sif_rabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartDrIsplati.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_KartDrIsplati.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_IsplataNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartDrIsplati.Sif_IsplataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_IsplataNull()
            Me(Me.tablepl_KartDrIsplati.Sif_IsplataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznos_BrutoNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartDrIsplati.Iznos_BrutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznos_BrutoNull()
            Me(Me.tablepl_KartDrIsplati.Iznos_BrutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_PDNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartDrIsplati.Izn_PDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_PDNull()
            Me(Me.tablepl_KartDrIsplati.Izn_PDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartDrIsplati.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_KartDrIsplati.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznos_NetoNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartDrIsplati.Iznos_NetoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznos_NetoNull()
            Me(Me.tablepl_KartDrIsplati.Iznos_NetoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVid_IsplataNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartDrIsplati.Vid_IsplataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVid_IsplataNull()
            Me(Me.tablepl_KartDrIsplati.Vid_IsplataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDan_OslNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartDrIsplati.Dan_OslColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDan_OslNull()
            Me(Me.tablepl_KartDrIsplati.Dan_OslColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartDrIsplati.DatumColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumNull()
            Me(Me.tablepl_KartDrIsplati.DatumColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_OperacListaArtRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_OperacListaArt As pl_OperacListaArtDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_OperacListaArt = CType(Me.Table,pl_OperacListaArtDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Art() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_OperacListaArt.Sifra_ArtColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Art' in table 'pl_OperacListaArt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_OperacListaArt.Sifra_ArtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeArt() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_OperacListaArt.ImeArtColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeArt' in table 'pl_OperacListaArt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_OperacListaArt.ImeArtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Oper() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_OperacListaArt.Sif_OperColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Oper' in table 'pl_OperacListaArt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_OperacListaArt.Sif_OperColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeOper() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_OperacListaArt.ImeOperColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeOper' in table 'pl_OperacListaArt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_OperacListaArt.ImeOperColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Br_Norma() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_OperacListaArt.Br_NormaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Br_Norma' in table 'pl_OperacListaArt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_OperacListaArt.Br_NormaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vreme_Izrab() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_OperacListaArt.Vreme_IzrabColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vreme_Izrab' in table 'pl_OperacListaArt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_OperacListaArt.Vreme_IzrabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Povtor() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_OperacListaArt.PovtorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Povtor' in table 'pl_OperacListaArt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_OperacListaArt.PovtorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_ArtNull() As Boolean
            Return Me.IsNull(Me.tablepl_OperacListaArt.Sifra_ArtColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_ArtNull()
            Me(Me.tablepl_OperacListaArt.Sifra_ArtColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeArtNull() As Boolean
            Return Me.IsNull(Me.tablepl_OperacListaArt.ImeArtColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeArtNull()
            Me(Me.tablepl_OperacListaArt.ImeArtColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_OperNull() As Boolean
            Return Me.IsNull(Me.tablepl_OperacListaArt.Sif_OperColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_OperNull()
            Me(Me.tablepl_OperacListaArt.Sif_OperColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeOperNull() As Boolean
            Return Me.IsNull(Me.tablepl_OperacListaArt.ImeOperColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeOperNull()
            Me(Me.tablepl_OperacListaArt.ImeOperColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBr_NormaNull() As Boolean
            Return Me.IsNull(Me.tablepl_OperacListaArt.Br_NormaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBr_NormaNull()
            Me(Me.tablepl_OperacListaArt.Br_NormaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVreme_IzrabNull() As Boolean
            Return Me.IsNull(Me.tablepl_OperacListaArt.Vreme_IzrabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVreme_IzrabNull()
            Me(Me.tablepl_OperacListaArt.Vreme_IzrabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPovtorNull() As Boolean
            Return Me.IsNull(Me.tablepl_OperacListaArt.PovtorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPovtorNull()
            Me(Me.tablepl_OperacListaArt.PovtorColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_IzrabPoNormaNadminatiRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_IzrabPoNormaNadminati As pl_IzrabPoNormaNadminatiDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_IzrabPoNormaNadminati = CType(Me.Table,pl_IzrabPoNormaNadminatiDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_rabot() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaNadminati.Sif_rabotColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_rabot' in table 'pl_IzrabPoNormaNadminati' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaNadminati.Sif_rabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaNadminati.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_IzrabPoNormaNadminati' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaNadminati.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Datum() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaNadminati.DatumColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Datum' in table 'pl_IzrabPoNormaNadminati' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaNadminati.DatumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Smena() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaNadminati.Sifra_SmenaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Smena' in table 'pl_IzrabPoNormaNadminati' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaNadminati.Sifra_SmenaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Broj_RabN() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaNadminati.Broj_RabNColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Broj_RabN' in table 'pl_IzrabPoNormaNadminati' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaNadminati.Broj_RabNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Art() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaNadminati.Sifra_ArtColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Art' in table 'pl_IzrabPoNormaNadminati' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaNadminati.Sifra_ArtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeArt() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaNadminati.ImeArtColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeArt' in table 'pl_IzrabPoNormaNadminati' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaNadminati.ImeArtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Oper() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaNadminati.Sif_OperColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Oper' in table 'pl_IzrabPoNormaNadminati' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaNadminati.Sif_OperColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeOper() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaNadminati.ImeOperColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeOper' in table 'pl_IzrabPoNormaNadminati' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaNadminati.ImeOperColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IzrabKolic() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaNadminati.IzrabKolicColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IzrabKolic' in table 'pl_IzrabPoNormaNadminati' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaNadminati.IzrabKolicColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property KolicRabNal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaNadminati.KolicRabNalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KolicRabNal' in table 'pl_IzrabPoNormaNadminati' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaNadminati.KolicRabNalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrijaveniPoveke() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzrabPoNormaNadminati.PrijaveniPovekeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrijaveniPoveke' in table 'pl_IzrabPoNormaNadminati' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzrabPoNormaNadminati.PrijaveniPovekeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_rabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaNadminati.Sif_rabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_rabotNull()
            Me(Me.tablepl_IzrabPoNormaNadminati.Sif_rabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaNadminati.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_IzrabPoNormaNadminati.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaNadminati.DatumColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumNull()
            Me(Me.tablepl_IzrabPoNormaNadminati.DatumColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_SmenaNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaNadminati.Sifra_SmenaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_SmenaNull()
            Me(Me.tablepl_IzrabPoNormaNadminati.Sifra_SmenaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBroj_RabNNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaNadminati.Broj_RabNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBroj_RabNNull()
            Me(Me.tablepl_IzrabPoNormaNadminati.Broj_RabNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_ArtNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaNadminati.Sifra_ArtColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_ArtNull()
            Me(Me.tablepl_IzrabPoNormaNadminati.Sifra_ArtColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeArtNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaNadminati.ImeArtColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeArtNull()
            Me(Me.tablepl_IzrabPoNormaNadminati.ImeArtColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_OperNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaNadminati.Sif_OperColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_OperNull()
            Me(Me.tablepl_IzrabPoNormaNadminati.Sif_OperColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeOperNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaNadminati.ImeOperColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeOperNull()
            Me(Me.tablepl_IzrabPoNormaNadminati.ImeOperColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzrabKolicNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaNadminati.IzrabKolicColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzrabKolicNull()
            Me(Me.tablepl_IzrabPoNormaNadminati.IzrabKolicColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKolicRabNalNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaNadminati.KolicRabNalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKolicRabNalNull()
            Me(Me.tablepl_IzrabPoNormaNadminati.KolicRabNalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrijaveniPovekeNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaNadminati.PrijaveniPovekeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrijaveniPovekeNull()
            Me(Me.tablepl_IzrabPoNormaNadminati.PrijaveniPovekeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_ObrazecNP1_1Row
        Inherits Global.System.Data.DataRow
        
        Private tablepl_ObrazecNP1_1 As pl_ObrazecNP1_1DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_ObrazecNP1_1 = CType(Me.Table,pl_ObrazecNP1_1DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP1_1.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_ObrazecNP1_1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP1_1.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RabDenovi() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP1_1.RabDenoviColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RabDenovi' in table 'pl_ObrazecNP1_1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP1_1.RabDenoviColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
