Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_IsplatnaSmetkaRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sif_Rabot() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.Sif_RabotColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.Sif_RabotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GodMes() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.GodMesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.GodMesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sto() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.StoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sto' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.StoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.SifraColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.SifraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Opis() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.OpisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Opis' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.OpisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Procent() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.ProcentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Procent' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.ProcentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sati() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.SatiColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sati' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.SatiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Bodovi() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.BodoviColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Bodovi' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.BodoviColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Dopl() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.DoplColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Dopl' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.DoplColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Denari() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.DenariColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Denari' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.DenariColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Dog_brutoplata() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.Dog_brutoplataColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Dog_brutoplata' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.Dog_brutoplataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Bruto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.Izn_BrutoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Bruto' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.Izn_BrutoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Br_Prijava() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.Br_PrijavaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Br_Prijava' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.Br_PrijavaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VoMesFondSati() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.VoMesFondSatiColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VoMesFondSati' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.VoMesFondSatiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VredBod() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.VredBodColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VredBod' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.VredBodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatumIspl() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.DatumIsplColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatumIspl' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.DatumIsplColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Oe() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.Sifra_OeColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Oe' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.Sifra_OeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeOrg() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.ImeOrgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeOrg' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.ImeOrgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rab_smetka() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.Rab_smetkaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Rab_smetka' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.Rab_smetkaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeBanka() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IsplatnaSmetka.ImeBankaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeBanka' in table 'pl_IsplatnaSmetka' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IsplatnaSmetka.ImeBankaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_FirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.Sifra_FirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_FirmaNull()
            Me(Me.tablepl_IsplatnaSmetka.Sifra_FirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSif_RabotNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.Sif_RabotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSif_RabotNull()
            Me(Me.tablepl_IsplatnaSmetka.Sif_RabotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_IsplatnaSmetka.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStoNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.StoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStoNull()
            Me(Me.tablepl_IsplatnaSmetka.StoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifraNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.SifraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifraNull()
            Me(Me.tablepl_IsplatnaSmetka.SifraColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpisNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.OpisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpisNull()
            Me(Me.tablepl_IsplatnaSmetka.OpisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProcentNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.ProcentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProcentNull()
            Me(Me.tablepl_IsplatnaSmetka.ProcentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSatiNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.SatiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSatiNull()
            Me(Me.tablepl_IsplatnaSmetka.SatiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBodoviNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.BodoviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBodoviNull()
            Me(Me.tablepl_IsplatnaSmetka.BodoviColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDoplNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.DoplColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDoplNull()
            Me(Me.tablepl_IsplatnaSmetka.DoplColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDenariNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.DenariColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDenariNull()
            Me(Me.tablepl_IsplatnaSmetka.DenariColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_IsplatnaSmetka.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDog_brutoplataNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.Dog_brutoplataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDog_brutoplataNull()
            Me(Me.tablepl_IsplatnaSmetka.Dog_brutoplataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_BrutoNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.Izn_BrutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_BrutoNull()
            Me(Me.tablepl_IsplatnaSmetka.Izn_BrutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIznosNull()
            Me(Me.tablepl_IsplatnaSmetka.IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBr_PrijavaNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.Br_PrijavaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBr_PrijavaNull()
            Me(Me.tablepl_IsplatnaSmetka.Br_PrijavaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVoMesFondSatiNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.VoMesFondSatiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVoMesFondSatiNull()
            Me(Me.tablepl_IsplatnaSmetka.VoMesFondSatiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVredBodNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.VredBodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVredBodNull()
            Me(Me.tablepl_IsplatnaSmetka.VredBodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumIsplNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.DatumIsplColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumIsplNull()
            Me(Me.tablepl_IsplatnaSmetka.DatumIsplColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_OeNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.Sifra_OeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_OeNull()
            Me(Me.tablepl_IsplatnaSmetka.Sifra_OeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeOrgNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.ImeOrgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeOrgNull()
            Me(Me.tablepl_IsplatnaSmetka.ImeOrgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRab_smetkaNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.Rab_smetkaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRab_smetkaNull()
            Me(Me.tablepl_IsplatnaSmetka.Rab_smetkaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeBankaNull() As Boolean
            Return Me.IsNull(Me.tablepl_IsplatnaSmetka.ImeBankaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeBankaNull()
            Me(Me.tablepl_IsplatnaSmetka.ImeBankaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_RekapZadrskiRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_RekapZadrski As pl_RekapZadrskiDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_RekapZadrski = CType(Me.Table,pl_RekapZadrskiDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapZadrski.SifraColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra' in table 'pl_RekapZadrski' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapZadrski.SifraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapZadrski.ImeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime' in table 'pl_RekapZadrski' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapZadrski.ImeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prezime() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapZadrski.PrezimeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Prezime' in table 'pl_RekapZadrski' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapZadrski.PrezimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeKup() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapZadrski.ImeKupColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeKup' in table 'pl_RekapZadrski' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapZadrski.ImeKupColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_RekapZadrski.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_RekapZadrski' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_RekapZadrski.IznosColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
