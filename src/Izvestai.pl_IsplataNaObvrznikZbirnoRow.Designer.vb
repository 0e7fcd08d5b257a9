Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_IzrabPoNormaZbirnoRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaZbirno.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_IzrabPoNormaZbirno.IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKolicNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaZbirno.KolicColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKolicNull()
            Me(Me.tablepl_IzrabPoNormaZbirno.KolicColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVremeZastojNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaZbirno.VremeZastojColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVremeZastojNull()
            Me(Me.tablepl_IzrabPoNormaZbirno.VremeZastojColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUcinokNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaZbirno.UcinokColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUcinokNull()
            Me(Me.tablepl_IzrabPoNormaZbirno.UcinokColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_FirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaZbirno.Sifra_FirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_FirmaNull()
            Me(Me.tablepl_IzrabPoNormaZbirno.Sifra_FirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPraznaNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaZbirno.PraznaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPraznaNull()
            Me(Me.tablepl_IzrabPoNormaZbirno.PraznaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKorekcijaNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaZbirno.KorekcijaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKorekcijaNull()
            Me(Me.tablepl_IzrabPoNormaZbirno.KorekcijaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGrupaNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzrabPoNormaZbirno.GrupaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGrupaNull()
            Me(Me.tablepl_IzrabPoNormaZbirno.GrupaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_IsplataNaObvrznikZbirnoRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_IsplataNaObvrznikZbirno As pl_IsplataNaObvrznikZbirnoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_IsplataNaObvrznikZbirno = CType(Me.Table,pl_IsplataNaObvrznikZbirnoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Isplata() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznikZbirno.Sif_IsplataColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Isplata' in table 'pl_IsplataNaObvrznikZbirno' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznikZbirno.Sif_IsplataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vid_Isplata() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznikZbirno.Vid_IsplataColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vid_Isplata' in table 'pl_IsplataNaObvrznikZbirno' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznikZbirno.Vid_IsplataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Rabot() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznikZbirno.Sif_RabotColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_IsplataNaObvrznikZbirno' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznikZbirno.Sif_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mat_Br() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznikZbirno.Mat_BrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mat_Br' in table 'pl_IsplataNaObvrznikZbirno' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznikZbirno.Mat_BrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznikZbirno.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_IsplataNaObvrznikZbirno' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznikZbirno.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Adresa() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznikZbirno.AdresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adresa' in table 'pl_IsplataNaObvrznikZbirno' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznikZbirno.AdresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Bruto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznikZbirno.BrutoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Bruto' in table 'pl_IsplataNaObvrznikZbirno' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznikZbirno.BrutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Odbitoci() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznikZbirno.OdbitociColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Odbitoci' in table 'pl_IsplataNaObvrznikZbirno' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznikZbirno.OdbitociColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DanOsl() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznikZbirno.DanOslColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DanOsl' in table 'pl_IsplataNaObvrznikZbirno' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznikZbirno.DanOslColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznikZbirno.PDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PD' in table 'pl_IsplataNaObvrznikZbirno' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznikZbirno.PDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Neto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznikZbirno.NetoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Neto' in table 'pl_IsplataNaObvrznikZbirno' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznikZbirno.NetoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMesOd() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznikZbirno.GodMesOdColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMesOd' in table 'pl_IsplataNaObvrznikZbirno' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznikZbirno.GodMesOdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMesDo() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznikZbirno.GodMesDoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMesDo' in table 'pl_IsplataNaObvrznikZbirno' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznikZbirno.GodMesDoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Adresa2() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplataNaObvrznikZbirno.Adresa2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adresa2' in table 'pl_IsplataNaObvrznikZbirno' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplataNaObvrznikZbirno.Adresa2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_IsplataNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznikZbirno.Sif_IsplataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_IsplataNull()
            Me(Me.tablepl_IsplataNaObvrznikZbirno.Sif_IsplataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVid_IsplataNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznikZbirno.Vid_IsplataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVid_IsplataNull()
            Me(Me.tablepl_IsplataNaObvrznikZbirno.Vid_IsplataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznikZbirno.Sif_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_RabotNull()
            Me(Me.tablepl_IsplataNaObvrznikZbirno.Sif_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMat_BrNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznikZbirno.Mat_BrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMat_BrNull()
            Me(Me.tablepl_IsplataNaObvrznikZbirno.Mat_BrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznikZbirno.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_IsplataNaObvrznikZbirno.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAdresaNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznikZbirno.AdresaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAdresaNull()
            Me(Me.tablepl_IsplataNaObvrznikZbirno.AdresaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBrutoNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznikZbirno.BrutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBrutoNull()
            Me(Me.tablepl_IsplataNaObvrznikZbirno.BrutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOdbitociNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznikZbirno.OdbitociColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOdbitociNull()
            Me(Me.tablepl_IsplataNaObvrznikZbirno.OdbitociColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDanOslNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznikZbirno.DanOslColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDanOslNull()
            Me(Me.tablepl_IsplataNaObvrznikZbirno.DanOslColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPDNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznikZbirno.PDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPDNull()
            Me(Me.tablepl_IsplataNaObvrznikZbirno.PDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNetoNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznikZbirno.NetoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNetoNull()
            Me(Me.tablepl_IsplataNaObvrznikZbirno.NetoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesOdNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznikZbirno.GodMesOdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesOdNull()
            Me(Me.tablepl_IsplataNaObvrznikZbirno.GodMesOdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesDoNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznikZbirno.GodMesDoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesDoNull()
            Me(Me.tablepl_IsplataNaObvrznikZbirno.GodMesDoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAdresa2Null() As Boolean
            Return Me.IsNull(Me.tablepl_IsplataNaObvrznikZbirno.Adresa2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAdresa2Null()
            Me(Me.tablepl_IsplataNaObvrznikZbirno.Adresa2Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_KartDrIsplatiRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_KartDrIsplati As pl_KartDrIsplatiDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_KartDrIsplati = CType(Me.Table,pl_KartDrIsplatiDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Firma() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartDrIsplati.Sifra_FirmaColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Firma' in table 'pl_KartDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartDrIsplati.Sifra_FirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_rabot() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartDrIsplati.Sif_rabotColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_rabot' in table 'pl_KartDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartDrIsplati.Sif_rabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartDrIsplati.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_KartDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartDrIsplati.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Isplata() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartDrIsplati.Sif_IsplataColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Isplata' in table 'pl_KartDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartDrIsplati.Sif_IsplataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos_Bruto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartDrIsplati.Iznos_BrutoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos_Bruto' in table 'pl_KartDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartDrIsplati.Iznos_BrutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_PD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartDrIsplati.Izn_PDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_PD' in table 'pl_KartDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartDrIsplati.Izn_PDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartDrIsplati.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_KartDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartDrIsplati.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos_Neto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartDrIsplati.Iznos_NetoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos_Neto' in table 'pl_KartDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartDrIsplati.Iznos_NetoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Vid_Isplata() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartDrIsplati.Vid_IsplataColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vid_Isplata' in table 'pl_KartDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartDrIsplati.Vid_IsplataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Dan_Osl() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartDrIsplati.Dan_OslColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Dan_Osl' in table 'pl_KartDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartDrIsplati.Dan_OslColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Datum() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_KartDrIsplati.DatumColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Datum' in table 'pl_KartDrIsplati' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_KartDrIsplati.DatumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_FirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_KartDrIsplati.Sifra_FirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_FirmaNull()
            Me(Me.tablepl_KartDrIsplati.Sifra_FirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
