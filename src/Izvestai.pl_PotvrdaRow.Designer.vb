Partial Public Class Izvestai
	Inherits Global.System.Data.DataSet
	
	Partial Public Class pl_SmetkaBankaRow
		Inherits Global.System.Data.DataRow
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property ImeRab() As String
			Get
				Try 
					Return CType(Me(Me.tablepl_SmetkaBanka.ImeRabColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_SmetkaBanka' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_SmetkaBanka.ImeRabColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property Mat_Br() As String
			Get
				Try 
					Return CType(Me(Me.tablepl_SmetkaBanka.Mat_BrColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'Mat_Br' in table 'pl_SmetkaBanka' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_SmetkaBanka.Mat_BrColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property Rab_Smetka() As String
			Get
				Try 
					Return CType(Me(Me.tablepl_SmetkaBanka.Rab_SmetkaColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'Rab_Smetka' in table 'pl_SmetkaBanka' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_SmetkaBanka.Rab_SmetkaColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property Iznos() As Decimal
			Get
				Try 
					Return CType(Me(Me.tablepl_SmetkaBanka.IznosColumn),Decimal)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_SmetkaBanka' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_SmetkaBanka.IznosColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property Sifra_Firma() As String
			Get
				Try 
					Return CType(Me(Me.tablepl_SmetkaBanka.Sifra_FirmaColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Firma' in table 'pl_SmetkaBanka' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_SmetkaBanka.Sifra_FirmaColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property GodMes() As String
			Get
				Try 
					Return CType(Me(Me.tablepl_SmetkaBanka.GodMesColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'GodMes' in table 'pl_SmetkaBanka' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_SmetkaBanka.GodMesColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property ImeBanka() As String
			Get
				Try 
					Return CType(Me(Me.tablepl_SmetkaBanka.ImeBankaColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'ImeBanka' in table 'pl_SmetkaBanka' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_SmetkaBanka.ImeBankaColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property Iznos2() As Decimal
			Get
				Try 
					Return CType(Me(Me.tablepl_SmetkaBanka.Iznos2Column),Decimal)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos2' in table 'pl_SmetkaBanka' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_SmetkaBanka.Iznos2Column) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property Sifra_oe() As String
			Get
				Try 
					Return CType(Me(Me.tablepl_SmetkaBanka.Sifra_oeColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_oe' in table 'pl_SmetkaBanka' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_SmetkaBanka.Sifra_oeColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property ImeOrg() As String
			Get
				Try 
					Return CType(Me(Me.tablepl_SmetkaBanka.ImeOrgColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'ImeOrg' in table 'pl_SmetkaBanka' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_SmetkaBanka.ImeOrgColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property Sif_RabMesto() As String
			Get
				Try 
					Return CType(Me(Me.tablepl_SmetkaBanka.Sif_RabMestoColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_RabMesto' in table 'pl_SmetkaBanka' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_SmetkaBanka.Sif_RabMestoColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property Ime_RabMesto() As String
			Get
				Try 
					Return CType(Me(Me.tablepl_SmetkaBanka.Ime_RabMestoColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_RabMesto' in table 'pl_SmetkaBanka' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_SmetkaBanka.Ime_RabMestoColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsSifra_RabNull() As Boolean
			Return Me.IsNull(Me.tablepl_SmetkaBanka.Sifra_RabColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetSifra_RabNull()
			Me(Me.tablepl_SmetkaBanka.Sifra_RabColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsImeRabNull() As Boolean
			Return Me.IsNull(Me.tablepl_SmetkaBanka.ImeRabColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetImeRabNull()
			Me(Me.tablepl_SmetkaBanka.ImeRabColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsMat_BrNull() As Boolean
			Return Me.IsNull(Me.tablepl_SmetkaBanka.Mat_BrColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetMat_BrNull()
			Me(Me.tablepl_SmetkaBanka.Mat_BrColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsRab_SmetkaNull() As Boolean
			Return Me.IsNull(Me.tablepl_SmetkaBanka.Rab_SmetkaColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetRab_SmetkaNull()
			Me(Me.tablepl_SmetkaBanka.Rab_SmetkaColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsIznosNull() As Boolean
			Return Me.IsNull(Me.tablepl_SmetkaBanka.IznosColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetIznosNull()
			Me(Me.tablepl_SmetkaBanka.IznosColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsSifra_FirmaNull() As Boolean
			Return Me.IsNull(Me.tablepl_SmetkaBanka.Sifra_FirmaColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetSifra_FirmaNull()
			Me(Me.tablepl_SmetkaBanka.Sifra_FirmaColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsGodMesNull() As Boolean
			Return Me.IsNull(Me.tablepl_SmetkaBanka.GodMesColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetGodMesNull()
			Me(Me.tablepl_SmetkaBanka.GodMesColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsImeBankaNull() As Boolean
			Return Me.IsNull(Me.tablepl_SmetkaBanka.ImeBankaColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetImeBankaNull()
			Me(Me.tablepl_SmetkaBanka.ImeBankaColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsIznos2Null() As Boolean
			Return Me.IsNull(Me.tablepl_SmetkaBanka.Iznos2Column)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetIznos2Null()
			Me(Me.tablepl_SmetkaBanka.Iznos2Column) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsSifra_oeNull() As Boolean
			Return Me.IsNull(Me.tablepl_SmetkaBanka.Sifra_oeColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetSifra_oeNull()
			Me(Me.tablepl_SmetkaBanka.Sifra_oeColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsImeOrgNull() As Boolean
			Return Me.IsNull(Me.tablepl_SmetkaBanka.ImeOrgColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetImeOrgNull()
			Me(Me.tablepl_SmetkaBanka.ImeOrgColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsSif_RabMestoNull() As Boolean
			Return Me.IsNull(Me.tablepl_SmetkaBanka.Sif_RabMestoColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetSif_RabMestoNull()
			Me(Me.tablepl_SmetkaBanka.Sif_RabMestoColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsIme_RabMestoNull() As Boolean
			Return Me.IsNull(Me.tablepl_SmetkaBanka.Ime_RabMestoColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetIme_RabMestoNull()
			Me(Me.tablepl_SmetkaBanka.Ime_RabMestoColumn) = Global.System.Convert.DBNull
		End Sub
	End Class
	
	'''<summary>
	'''Represents strongly named DataRow class.
	'''</summary>
	<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
	Public Class pl_PotvrdaRow
		Inherits Global.System.Data.DataRow
		
		Private tablepl_Potvrda As pl_PotvrdaDataTable
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
			MyBase.New(rb)
			Me.tablepl_Potvrda = CType(Me.Table,pl_PotvrdaDataTable)
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property Sif_Rabot() As Integer
			Get
				Try 
					Return CType(Me(Me.tablepl_Potvrda.Sif_RabotColumn),Integer)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'Sif_Rabot' in table 'pl_Potvrda' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_Potvrda.Sif_RabotColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property Sifra_Firma() As Integer
			Get
				Try 
					Return CType(Me(Me.tablepl_Potvrda.Sifra_FirmaColumn),Integer)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Firma' in table 'pl_Potvrda' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_Potvrda.Sifra_FirmaColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property GodMesOd() As String
			Get
				Try 
					Return CType(Me(Me.tablepl_Potvrda.GodMesOdColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'GodMesOd' in table 'pl_Potvrda' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_Potvrda.GodMesOdColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property GodMesDo() As String
			Get
				Try 
					Return CType(Me(Me.tablepl_Potvrda.GodMesDoColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'GodMesDo' in table 'pl_Potvrda' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_Potvrda.GodMesDoColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property ImeRab() As String
			Get
				Try 
					Return CType(Me(Me.tablepl_Potvrda.ImeRabColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_Potvrda' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_Potvrda.ImeRabColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property Ime_RabMesto() As String
			Get
				Try 
					Return CType(Me(Me.tablepl_Potvrda.Ime_RabMestoColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_RabMesto' in table 'pl_Potvrda' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_Potvrda.Ime_RabMestoColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property ImeFirma() As String
			Get
				Try 
					Return CType(Me(Me.tablepl_Potvrda.ImeFirmaColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'ImeFirma' in table 'pl_Potvrda' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_Potvrda.ImeFirmaColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property Iznos() As Decimal
			Get
				Try 
					Return CType(Me(Me.tablepl_Potvrda.IznosColumn),Decimal)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'pl_Potvrda' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_Potvrda.IznosColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property ProsPlata() As String
			Get
				Try 
					Return CType(Me(Me.tablepl_Potvrda.ProsPlataColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'ProsPlata' in table 'pl_Potvrda' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_Potvrda.ProsPlataColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property Pocnal() As Date
			Get
				Try 
					Return CType(Me(Me.tablepl_Potvrda.PocnalColumn),Date)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'Pocnal' in table 'pl_Potvrda' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_Potvrda.PocnalColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property PoslednaPrijavaDo() As Date
			Get
				Try 
					Return CType(Me(Me.tablepl_Potvrda.PoslednaPrijavaDoColumn),Date)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'PoslednaPrijavaDo' in table 'pl_Potvrda' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_Potvrda.PoslednaPrijavaDoColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property PoslednaPrijava() As Date
			Get
				Try 
					Return CType(Me(Me.tablepl_Potvrda.PoslednaPrijavaColumn),Date)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'PoslednaPrijava' in table 'pl_Potvrda' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_Potvrda.PoslednaPrijavaColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsSif_RabotNull() As Boolean
			Return Me.IsNull(Me.tablepl_Potvrda.Sif_RabotColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetSif_RabotNull()
			Me(Me.tablepl_Potvrda.Sif_RabotColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsSifra_FirmaNull() As Boolean
			Return Me.IsNull(Me.tablepl_Potvrda.Sifra_FirmaColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetSifra_FirmaNull()
			Me(Me.tablepl_Potvrda.Sifra_FirmaColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsGodMesOdNull() As Boolean
			Return Me.IsNull(Me.tablepl_Potvrda.GodMesOdColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetGodMesOdNull()
			Me(Me.tablepl_Potvrda.GodMesOdColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsGodMesDoNull() As Boolean
			Return Me.IsNull(Me.tablepl_Potvrda.GodMesDoColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetGodMesDoNull()
			Me(Me.tablepl_Potvrda.GodMesDoColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsImeRabNull() As Boolean
			Return Me.IsNull(Me.tablepl_Potvrda.ImeRabColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetImeRabNull()
			Me(Me.tablepl_Potvrda.ImeRabColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsIme_RabMestoNull() As Boolean
			Return Me.IsNull(Me.tablepl_Potvrda.Ime_RabMestoColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetIme_RabMestoNull()
			Me(Me.tablepl_Potvrda.Ime_RabMestoColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsImeFirmaNull() As Boolean
			Return Me.IsNull(Me.tablepl_Potvrda.ImeFirmaColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetImeFirmaNull()
			Me(Me.tablepl_Potvrda.ImeFirmaColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsIznosNull() As Boolean
			Return Me.IsNull(Me.tablepl_Potvrda.IznosColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetIznosNull()
			Me(Me.tablepl_Potvrda.IznosColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsProsPlataNull() As Boolean
			Return Me.IsNull(Me.tablepl_Potvrda.ProsPlataColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetProsPlataNull()
			Me(Me.tablepl_Potvrda.ProsPlataColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsPocnalNull() As Boolean
			Return Me.IsNull(Me.tablepl_Potvrda.PocnalColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetPocnalNull()
			Me(Me.tablepl_Potvrda.PocnalColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsPoslednaPrijavaDoNull() As Boolean
			Return Me.IsNull(Me.tablepl_Potvrda.PoslednaPrijavaDoColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetPoslednaPrijavaDoNull()
			Me(Me.tablepl_Potvrda.PoslednaPrijavaDoColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function IsPoslednaPrijavaNull() As Boolean
			Return Me.IsNull(Me.tablepl_Potvrda.PoslednaPrijavaColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub SetPoslednaPrijavaNull()
			Me(Me.tablepl_Potvrda.PoslednaPrijavaColumn) = Global.System.Convert.DBNull
		End Sub
	End Class
	
	'''<summary>
	'''Represents strongly named DataRow class.
	'''</summary>
	<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
	Partial Public Class pl_IsplatnaSmetkaRow
		Inherits Global.System.Data.DataRow
		
		Private tablepl_IsplatnaSmetka As pl_IsplatnaSmetkaDataTable
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
			MyBase.New(rb)
			Me.tablepl_IsplatnaSmetka = CType(Me.Table,pl_IsplatnaSmetkaDataTable)
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property Sifra_Firma() As Short
			Get
				Try 
					Return CType(Me(Me.tablepl_IsplatnaSmetka.Sifra_FirmaColumn),Short)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Firma' in table 'pl_IsplatnaSmetka' is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tablepl_IsplatnaSmetka.Sifra_FirmaColumn) = value
			End Set
		End Property
		
	End Class
	
End Class
