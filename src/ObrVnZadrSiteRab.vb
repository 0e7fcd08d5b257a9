' A data-entry form that collects a company, a deduction code, a contract number, a recipient,
' start and end year-months and a monthly instalment, then passes them to the stored procedure
' pl_VnZadrSiteRab. The base class drives the overridden methods: NacrtajEkran lays out the
' fields, DrugoLoad preselects the default company, and IzvrsiObrabotka checks input through
' Proveri, runs the procedure inside a transaction, and then clears some fields for the next
' entry. One ErrorProvider is shared by the input boxes, and it is bound to the form when the
' screen is drawn.
Option Strict Off
Option Explicit On

Partial Public Class ObrVnZadrSiteRab
	''' <summary>
	''' Shared by the deduction, recipient, contract and month boxes, so each can flag its own error
	''' on this form.
	''' </summary>
	Private GreskaProv As New ErrorProvider

	''' <summary>
	''' The fields are created before InitializeComponent. Each name label is passed into its code
	''' box so the box can show the name that matches the typed code.
	''' </summary>
	Public Sub New(ByVal AktMoznost As String)
		MyBase.New("", AktMoznost)

        Me.lblSifra_Firma = New System.Windows.Forms.Label
        Me.lblImeFirma = New System.Windows.Forms.Label
        Me.lstSifra_Firma = New wPlata5.OpstBridanoComboBox("Firmi", True, wPlata5.OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
        Me.lblSif_Zadr = New System.Windows.Forms.Label
        Me.lblIme_Zadr = New System.Windows.Forms.Label
        Me.txtSif_Zadr = New wPlata5.BridanoSifra("Zadrski", 3, Me.lblIme_Zadr, Me.GreskaProv, False)
        Me.lblKomint = New System.Windows.Forms.Label
        Me.lblImeKomint = New System.Windows.Forms.Label
        Me.txtKomint = New wPlata5.BridanoSifra("Komint", 6, Me.lblImeKomint, Me.GreskaProv)
        Me.lblDogovor_Br = New System.Windows.Forms.Label
        Me.txtDogovor_Br = New wPlata5.StrTextBox(20, "", True, Me.GreskaProv)
        Me.lblPocOtpl = New System.Windows.Forms.Label
        Me.txtPocOtpl = New wPlata5.txtGodinaMesec(GreskaProv)
        Me.lblKrajOtpl = New System.Windows.Forms.Label
        Me.txtKrajOtpl = New wPlata5.txtGodinaMesec(GreskaProv)
        Me.lblMes_Rata = New System.Windows.Forms.Label
        Me.txtMes_Rata = New wPlata5.NumTextBox

        InitializeComponent()

    End Sub

	Protected Overrides Function ImeObrabotka() As String
		
		' Only the MK, KS and SR country codes set a title. Any other code leaves the function
		' returning Nothing.
		If TekParam.Drzava = "MK" Then
			
            ImeObrabotka = "VNES NA ZADR{KI ZA SITE RABOTNICI TEST"
			
		ElseIf TekParam.Drzava = "KS" Then 
			
			ImeObrabotka = "ZBRITJET TȄ THȄNA PȄR TȄ GJITHȄ PUNONJȄSIT"
			
		ElseIf TekParam.Drzava = "SR" Then 
			
			ImeObrabotka = "ULAZ IZNOSI ZA SVE ZAPOSLENE"
			
		End If 
		
	End Function
	
	Protected Overrides Function ImaDodOpc() As Boolean
		ImaDodOpc = True
	End Function
	
	Protected Overrides Sub NacrtajEkran()
		
		' This must run before the fields are added, so their errors attach to this form.
		GreskaProv.ContainerControl = Me
		
		OpstiPodatociForma("meni-promcena", 380, LorriBex.fontTekNum, 9, 880)
		
		SetirajParamForma(LorriBex.TipoviMaski.Gusta)
		
		NovBezGroup()
        NadoluTekMe(0.7)
		DodPoleOpisMe("m-siffirma", 20, Me.lblSifra_Firma, Me.lstSifra_Firma, Me.lblImeFirma, 20)
		DodPoleOpisMe("m-sifzadr", 3, Me.lblSif_Zadr, Me.txtSif_Zadr, Me.lblIme_Zadr, 20)
		DodPoleMe("m-dogovorbr", 20, Me.lblDogovor_Br, Me.txtDogovor_Br)
        DodPoleOpisMe("m-primatel", 6, Me.lblKomint, Me.txtKomint, Me.lblImeKomint, 20)
        DodPoleMe("m-pocotpl", 7, Me.lblPocOtpl, Me.txtPocOtpl)
        DodPoleMe("m-krajotpl", 7, Me.lblKrajOtpl, Me.txtKrajOtpl)
        DodPoleMe("m-mesrata", 6, Me.lblMes_Rata, Me.txtMes_Rata)
		ZavrsiNovBezGroup()

    End Sub
	
	Protected Overrides Sub DrugoLoad()
		
		' With no default company the list stays unselected, and Proveri then refuses to run until
		' one is chosen.
		If TekParam.DefFirma <> "" Then
			lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
		End If
        Me.lblPocOtpl.Font = New Font(LorriBex.fontTekNum, LorriBex.fontGol)
        Me.lblKrajOtpl.Font = New Font(LorriBex.fontTekNum, LorriBex.fontGol)
    End Sub
	
	Protected Overrides Function TocnaVisina() As Integer
		TocnaVisina = 500
	End Function
	
	Protected Overrides Sub IzvrsiObrabotka()
        Dim pCommand As New SqlClient.SqlCommand
		
        Dim TekTrans As SqlClient.SqlTransaction

		' The message box is cleared first, so any date message from Proveri belongs to this run
		' alone.
		TekstPoraki.Text = ""
		
		Dim b As Boolean = Proveri()

        If b = False Then
            MsgBox("Nedefiniran")
            Exit Sub
        End If

        Try

            ' A single procedure call is wrapped, so the commit or rollback covers exactly its
            ' work.
            TekTrans = cn.BeginTransaction()

            With pCommand
                .Connection = cn
                .CommandTimeout = TekOpc.TimeOutOgromen
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_VnZadrSiteRab"
                .Transaction = TekTrans
                .Parameters.Clear()

                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", Me.lstSifra_Firma.SelektiranaSifra))
                .Parameters.Add(New SqlClient.SqlParameter("@Sif_Zadr", txtSif_Zadr.Text))
                .Parameters.Add(New SqlClient.SqlParameter("@Dogovor_Br", Me.txtDogovor_Br.Text))
                .Parameters.Add(New SqlClient.SqlParameter("@Sif_Primatel", Me.txtKomint.Text))
                ' Only the instalment is converted to a number. Every other value is sent as the
                ' text in its box.
                .Parameters.Add(New SqlClient.SqlParameter("@Mes_Rata", Konv.ObjVoDec(Me.txtMes_Rata.Text)))
                .Parameters.Add(New SqlClient.SqlParameter("@Poc_Mesec", Me.txtPocOtpl.Text))
                .Parameters.Add(New SqlClient.SqlParameter("@Kr_Mesec", Me.txtKrajOtpl.Text))
                .ExecuteNonQuery()

                TekTrans.Commit()
                Me.TekstPoraki.Text &= "Gotovo "

            End With

        Catch ex As Exception
            ' If BeginTransaction itself threw, TekTrans is Nothing, so rollback is attempted only
            ' on a transaction that was started and is still attached to a connection.
            If TekTrans IsNot Nothing AndAlso TekTrans.Connection IsNot Nothing Then TekTrans.Rollback()
            Me.TekstPoraki.Text = "Neuspesno"
            Me.TekstPoraki.BackColor = Color.Red
            Me.TekstPoraki.ForeColor = Color.Black
            MessageBox.Show(ex.Message)
        End Try

        ' This runs after both success and failure. The company and months are kept, so the next
        ' entry can reuse them.
        Me.txtSif_Zadr.Text = ""
		BlanPolinja()

        Me.ActiveControl = Me.lstSifra_Firma
	End Sub
	
	Private Function Proveri() As Boolean
        Proveri = True
        ' This compares the two values as text, not as dates. Two empty boxes compare equal and
        ' pass.
        If (Me.txtPocOtpl.Text > Me.txtKrajOtpl.Text) Then
            TekstPoraki.AppendText("Greska vo Datumite")
            Proveri = False
            Exit Function
        End If

        ' Only the company, deduction code and recipient are required. An empty contract number or
        ' instalment still reaches the procedure.
        If (Me.lstSifra_Firma.Text <> "" And Me.txtSif_Zadr.Text <> "" And Me.txtKomint.Text <> "") Then
            Proveri = True
        Else
            Proveri = False
        End If

	End Function
	
	''' <summary>
	''' After confirmation, focus returns to the company list, matching the state after a run.
	''' </summary>
	Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = Me.lstSifra_Firma
	End Sub
	
	Private Sub txtSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
		Dim tekstSif As String = Me.lstSifra_Firma.SelektiranaSifra
	End Sub
    Private Sub txtSif_Zadr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Zadr.Validated
        Dim tekstSif As String = Me.txtSif_Zadr.Text.Trim
    End Sub

    Private Sub txtKomint_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKomint.Validated
		Dim tekstSif As String = Me.txtKomint.Text.Trim
    End Sub

    Private Sub txtDogovor_br_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDogovor_Br.Validated
		Dim tekstSif As String = Me.txtDogovor_Br.Text.Trim
    End Sub

    ''' <summary>
    ''' The deduction code is cleared separately in IzvrsiObrabotka. The company and months stay
    ''' filled.
    ''' </summary>
    Private Sub BlanPolinja()
    	
		Me.txtMes_Rata.Text = ""
		Me.txtDogovor_Br.Text = ""
		Me.txtKomint.Text = ""
	End Sub
	
	''' <summary>
	''' Three left-menu entries are returned, and the first is empty.
	''' </summary>
	Protected Overrides Function DefMeniLevo() As String()
        Dim Pom(2) As String

		Pom(0) = ""
        Pom(1) = "a-komint"
        Pom(2) = "a-zadrski"

        Return Pom
	End Function
End Class
