Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_SpisokPrimanjaRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokPrimanja.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_SpisokPrimanja' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokPrimanja.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Oe() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_SpisokPrimanja.Sifra_OeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Oe' in table 'pl_SpisokPrimanja' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_SpisokPrimanja.Sifra_OeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokPrimanja.Sif_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_RabotNull()
            Me(Me.tablepl_SpisokPrimanja.Sif_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokPrimanja.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_SpisokPrimanja.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSatiZNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokPrimanja.SatiZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSatiZNull()
            Me(Me.tablepl_SpisokPrimanja.SatiZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosZNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokPrimanja.IznosZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosZNull()
            Me(Me.tablepl_SpisokPrimanja.IznosZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSatiBNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokPrimanja.SatiBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSatiBNull()
            Me(Me.tablepl_SpisokPrimanja.SatiBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosBNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokPrimanja.IznosBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosBNull()
            Me(Me.tablepl_SpisokPrimanja.IznosBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokPrimanja.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_SpisokPrimanja.IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_OeNull() As Boolean
            Return Me.IsNull(Me.tablepl_SpisokPrimanja.Sifra_OeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_OeNull()
            Me(Me.tablepl_SpisokPrimanja.Sifra_OeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_IsplatnaSmetkaSRRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_IsplatnaSmetkaSR As pl_IsplatnaSmetkaSRDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_IsplatnaSmetkaSR = CType(Me.Table,pl_IsplatnaSmetkaSRDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Firma() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.Sifra_FirmaColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Firma' in table 'pl_IsplatnaSmetkaSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.Sifra_FirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Rabot() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.Sif_RabotColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_IsplatnaSmetkaSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.Sif_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_IsplatnaSmetkaSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sto() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.StoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sto' in table 'pl_IsplatnaSmetkaSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.StoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.SifraColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra' in table 'pl_IsplatnaSmetkaSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.SifraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Opis() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.OpisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Opis' in table 'pl_IsplatnaSmetkaSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.OpisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Procent() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.ProcentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Procent' in table 'pl_IsplatnaSmetkaSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.ProcentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sati() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.SatiColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sati' in table 'pl_IsplatnaSmetkaSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.SatiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Bodovi() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.BodoviColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Bodovi' in table 'pl_IsplatnaSmetkaSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.BodoviColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Dopl() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.DoplColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Dopl' in table 'pl_IsplatnaSmetkaSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.DoplColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Denari() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.DenariColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Denari' in table 'pl_IsplatnaSmetkaSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.DenariColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_IsplatnaSmetkaSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Dog_brutoplata() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.Dog_brutoplataColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Dog_brutoplata' in table 'pl_IsplatnaSmetkaSR' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.Dog_brutoplataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Bruto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.Izn_BrutoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Bruto' in table 'pl_IsplatnaSmetkaSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.Izn_BrutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_IsplatnaSmetkaSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Br_Prijava() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.Br_PrijavaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Br_Prijava' in table 'pl_IsplatnaSmetkaSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.Br_PrijavaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VoMesFondSati() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.VoMesFondSatiColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VoMesFondSati' in table 'pl_IsplatnaSmetkaSR' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.VoMesFondSatiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VredBod() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.VredBodColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VredBod' in table 'pl_IsplatnaSmetkaSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.VredBodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatumIspl() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.DatumIsplColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatumIspl' in table 'pl_IsplatnaSmetkaSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.DatumIsplColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Oe() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.Sifra_OeColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Oe' in table 'pl_IsplatnaSmetkaSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.Sifra_OeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeOrg() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaSR.ImeOrgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeOrg' in table 'pl_IsplatnaSmetkaSR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaSR.ImeOrgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_FirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.Sifra_FirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_FirmaNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.Sifra_FirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.Sif_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_RabotNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.Sif_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStoNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.StoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStoNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.StoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifraNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.SifraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifraNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.SifraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpisNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.OpisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpisNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.OpisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProcentNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.ProcentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProcentNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.ProcentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSatiNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.SatiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSatiNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.SatiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBodoviNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.BodoviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBodoviNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.BodoviColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDoplNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.DoplColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDoplNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.DoplColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDenariNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.DenariColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDenariNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.DenariColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDog_brutoplataNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.Dog_brutoplataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDog_brutoplataNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.Dog_brutoplataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_BrutoNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.Izn_BrutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_BrutoNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.Izn_BrutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBr_PrijavaNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.Br_PrijavaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBr_PrijavaNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.Br_PrijavaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVoMesFondSatiNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.VoMesFondSatiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVoMesFondSatiNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.VoMesFondSatiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVredBodNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.VredBodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVredBodNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.VredBodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumIsplNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.DatumIsplColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumIsplNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.DatumIsplColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_OeNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaSR.Sifra_OeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_OeNull()
            Me(Me.tablepl_IsplatnaSmetkaSR.Sifra_OeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
End Class
