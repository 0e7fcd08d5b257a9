Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_IsplatnaSmetkaNetoRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Rabot() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.Sif_RabotColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.Sif_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sto() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.StoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sto' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.StoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.SifraColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.SifraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Opis() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.OpisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Opis' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.OpisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Procent() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.ProcentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Procent' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.ProcentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sati() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.SatiColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sati' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.SatiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Bodovi() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.BodoviColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Bodovi' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.BodoviColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Dopl() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.DoplColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Dopl' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.DoplColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Denari() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.DenariColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Denari' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.DenariColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Dog_brutoplata() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.Dog_brutoplataColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Dog_brutoplata' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.Dog_brutoplataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Bruto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.Izn_BrutoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Bruto' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.Izn_BrutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Br_Prijava() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.Br_PrijavaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Br_Prijava' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.Br_PrijavaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VoMesFondSati() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.VoMesFondSatiColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VoMesFondSati' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.VoMesFondSatiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VredBod() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.VredBodColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VredBod' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.VredBodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatumIspl() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.DatumIsplColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatumIspl' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.DatumIsplColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Oe() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.Sifra_OeColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Oe' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.Sifra_OeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeOrg() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.ImeOrgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeOrg' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.ImeOrgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rab_smetka() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.Rab_smetkaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Rab_smetka' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.Rab_smetkaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeBanka() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.ImeBankaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeBanka' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.ImeBankaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RabMesto() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.RabMestoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RabMesto' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.RabMestoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VkStaz() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.VkStazColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VkStaz' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.VkStazColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Koef_Sloz() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetkaNeto.Koef_SlozColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Koef_Sloz' in table 'pl_IsplatnaSmetkaNeto' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetkaNeto.Koef_SlozColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_FirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.Sifra_FirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_FirmaNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.Sifra_FirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.Sif_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_RabotNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.Sif_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStoNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.StoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStoNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.StoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifraNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.SifraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifraNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.SifraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpisNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.OpisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpisNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.OpisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProcentNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.ProcentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProcentNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.ProcentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSatiNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.SatiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSatiNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.SatiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBodoviNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.BodoviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBodoviNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.BodoviColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDoplNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.DoplColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDoplNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.DoplColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDenariNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.DenariColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDenariNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.DenariColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDog_brutoplataNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.Dog_brutoplataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDog_brutoplataNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.Dog_brutoplataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_BrutoNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.Izn_BrutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_BrutoNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.Izn_BrutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBr_PrijavaNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.Br_PrijavaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBr_PrijavaNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.Br_PrijavaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVoMesFondSatiNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.VoMesFondSatiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVoMesFondSatiNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.VoMesFondSatiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVredBodNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.VredBodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVredBodNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.VredBodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumIsplNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.DatumIsplColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumIsplNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.DatumIsplColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_OeNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.Sifra_OeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_OeNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.Sifra_OeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeOrgNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.ImeOrgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeOrgNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.ImeOrgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRab_smetkaNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.Rab_smetkaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRab_smetkaNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.Rab_smetkaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeBankaNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.ImeBankaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeBankaNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.ImeBankaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRabMestoNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.RabMestoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRabMestoNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.RabMestoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVkStazNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetkaNeto.VkStazColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVkStazNull()
            Me(Me.tablepl_IsplatnaSmetkaNeto.VkStazColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
