' A Windows Forms form that shows report data either in a grid (output code "G") or in a Crystal
' Reports viewer (codes "E", "P", "XLS"). The constructor stores the report file name, stored
' procedure name, title, comment and author, creates the Crystal objects only for non-grid output,
' and then calls NacrtajEkran to size and place the buttons and labels. PostTekRep must be called
' next with a SqlCommand. It fills dsTek, appends description text to the two heading labels, and
' then either docks the grid under its top panel or loads the .rpt file and sets its printer,
' paper size and orientation. The Startuvaj overloads all forward to a four-argument form, using
' Nothing or an empty suffix as defaults, while the shared printer fields are read by DajPrinter
' for every instance.
Partial Public Class IzvPreglOpst
  Inherits System.Windows.Forms.Form

    Public Shared bZatvGridKogaIzbraNesto As Boolean = False
    ''' <summary>
    ''' Shared printer name; when it is not empty, DajPrinter returns it ahead of every other
    ''' source.
    ''' </summary>
    Private Shared bPecatar As String = ""
    ''' <summary>
    ''' When bPecatar is empty and this is True, DajPrinter returns Zemi.AltPrn without looking at
    ''' the printer list.
    ''' </summary>
    Public Shared bImaAltPrn As Boolean = False

  'DECLARATION
  Dim bDataGridIfc As DataGridIfc
  Public OrgEdMestoNaslov As String
  Dim WithEvents bTimer As Timer
  Dim WithEvents bTimerResize As Timer
  Dim bStabiliziran As Boolean = False
  Protected bRutinaPecatiDraft As DraftPecati
  Protected bRutinaSpecTxtIzv As SrvTxt.SpecStaviVoTxt

  ''' <summary>
  ''' Created only when the output code is not "G"; for grid output it stays Nothing, so report
  ''' members must not be touched then.
  ''' </summary>
  Public oRpt As CrystalDecisions.CrystalReports.Engine.ReportDocument
  Dim bKolkuKopii As Integer = 1
  Dim bFixSirKolExcel As Integer = 4000

  Dim WithEvents crViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer



  Protected sImeRep As String
  Public sNslRep As String
  Public sKomentar As String
  Public sAvtor As String
  Protected sImeStProc As String
  ''' <summary>
  ''' Output code: "G" means grid, while "E", "P" and "XLS" go through the Crystal report; the
  ''' constructor overwrites this default.
  ''' </summary>
  Protected sOutput As String = "E"
  ''' <summary>
  ''' Combined with output "P", this makes PostTekRep return right after filling data, before any
  ''' report is loaded.
  ''' </summary>
  Protected sDraft As Boolean = False
  Dim sOrientation As String = "P"
  ''' <summary>
  ''' "A5" maps straight to the Crystal A5 size, any other non-empty value is looked up with
  ''' DajPaperID against the chosen printer, and an empty value sets paper size 0.
  ''' </summary>
  Dim sPaperFormat As String = "D"
  Dim sProred As String = "N"
  Dim LevaMarg As Integer = 0
  Dim DesnaMarg As Integer = 0
  Dim ZoomProc As Integer = 100

  Dim lblGore As New Label
  Dim lblDolu As New Label
  Dim AltBoja As Integer = RGB(255, 255, 255)
  Dim crTekFont As New System.Drawing.Font("Arial Black", 20, FontStyle.Underline)
  Dim Align As New CrystalDecisions.Shared.Alignment

  Protected iAdapt As New SqlClient.SqlDataAdapter
  Public dsTek As New System.Data.DataSet
  Public dsTekOrig As DataSet

  Protected WithEvents dgIzv As New NasDataGrid(False)
  Private WithEvents btnPecati As New System.Windows.Forms.Button
  Private WithEvents btnTxt As New System.Windows.Forms.Button
  Private WithEvents btnExcel As New System.Windows.Forms.Button
  Private WithEvents btnPreview As New System.Windows.Forms.Button
  Dim TabelaZaLW As New DataTable
  Dim NslRepLW As String
  Dim macTekstPosle() As String
  Dim ZgolFontTocki As Integer

  Private WithEvents btnSearch As New Button
  Private txtSearch As New OpstTextBox
  Private bPoslRedSearch As Integer = -1
  Private bSlikiParam As DataGridIfc.SlikiParametri
  Private bacOpcKoloni() As String = Nothing
  Private bacNevidliviKoloni() As String = Nothing
  Private bXMLParam As FormatIzv.XMLParamStru
  Public WithEvents lblSpecInfo As New Label
  Private WithEvents lblNaslovGrid1 As New Label
  Private WithEvents lblNaslovGrid2 As New Label
  Dim pnlGore As New Panel

  Dim FixniColXLS As Boolean = False
  Dim PrzTabela As Boolean = False
  ''' <summary>
  ''' When True and the filled table has no rows, PostTekRep sets PrzTabela and returns before any
  ''' control is added.
  ''' </summary>
  Dim bIzlezPriPrazen As Boolean = False
  Dim sPrn As String = ""
  Dim sCustomPrn As String
  ''' <summary>
  ''' Description entries; PostTekRep strips quotes, splits each entry on the literal text
  ''' "+Chr(13)+" and spreads the entries over the two heading labels.
  ''' </summary>
  Dim Opisi() As String
  Dim ImaOpisi As Boolean = False

  Dim ImaCTab As Boolean = False
  Dim bKolCTab As Integer

  Protected WithEvents gTabelata As DataTable

  Protected pvCollection As CrystalDecisions.Shared.ParameterValues
  Dim pdvImePret As CrystalDecisions.Shared.ParameterDiscreteValue
  Dim pdvAdresa As CrystalDecisions.Shared.ParameterDiscreteValue
  Dim pdvSMesto As CrystalDecisions.Shared.ParameterDiscreteValue
  Dim pdvAltBoja As CrystalDecisions.Shared.ParameterDiscreteValue
  Dim PrikVredn As String = Zemi.PrikVredn
  Dim SiteSubRepProc As String = "---------------------"

  Public Sub New()
    InitializeComponent()
  End Sub

#Region " Windows Form Designer generated code "

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    components = New System.ComponentModel.Container
    Me.Text = "IzvPreglOpst"
  End Sub

  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

#End Region

  ''' <summary>
  ''' Crystal viewer, report document and parameter values are created only for non-grid output,
  ''' which is why later code touches crViewer and oRpt only in non-"G" branches.
  ''' </summary>
  Public Sub New(ByVal ImeReport As String, ByVal ImeNaStoredProc As String, ByVal ReportNaslov As String, ByVal Komentar As String, ByVal Avtor As String, ByVal wOutPutNa As String)


    sOutput = wOutPutNa

    If sOutput = "G" Then
    Else
      crViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer

      oRpt = New CrystalDecisions.CrystalReports.Engine.ReportDocument
      pvCollection = New CrystalDecisions.Shared.ParameterValues
      pdvImePret = New CrystalDecisions.Shared.ParameterDiscreteValue
      pdvAdresa = New CrystalDecisions.Shared.ParameterDiscreteValue
      pdvSMesto = New CrystalDecisions.Shared.ParameterDiscreteValue
      pdvAltBoja = New CrystalDecisions.Shared.ParameterDiscreteValue
    End If

    sImeRep = ImeReport
    sImeStProc = ImeNaStoredProc
    Dim scTmp As String
    scTmp = ""
    ' scTmp is set to an empty string just above, so sNslRep takes ReportNaslov here.
    If scTmp <> "" Then
      sNslRep = scTmp
    Else
      sNslRep = ReportNaslov
    End If

    NslRepLW = sNslRep

    If Not Komentar Is Nothing Then
      ' Text longer than 127 characters keeps its first 125 and gets "**" appended, giving 127; a
      ' 200-character comment becomes 127 characters, while exactly 127 is kept whole. A Nothing
      ' argument leaves sKomentar as Nothing.
      If Komentar.Length > 127 Then
        sKomentar = Mid(Komentar, 1, 125) & "**"
      Else
        sKomentar = Komentar
      End If
    End If

    If Not Avtor Is Nothing Then
      If Avtor.Length > 127 Then
        sAvtor = Mid(Avtor, 1, 125) & "**"
      Else
        sAvtor = Avtor
      End If
    End If

    InitializeComponent()

    ' Runs last because it reads crViewer, sKomentar and sAvtor, all set above.
    NacrtajEkran()
  End Sub

  ''' <summary>
  ''' Only sets positions, sizes, texts and colours; the controls are placed on the form later by
  ''' PostTekRep, depending on the output code.
  ''' </summary>
  Private Sub NacrtajEkran()

    If sOutput = "G" Then 'liste 
    Else
      crViewer.Location = New System.Drawing.Point(0, 0)
      crViewer.DisplayGroupTree = False
      crViewer.AutoScroll = True
    End If


    dgIzv.Location = New System.Drawing.Point(0, 80)
    dgIzv.Dock = DockStyle.Fill


    With btnPecati
      .Location = New System.Drawing.Point(900, 26)
      .Size = New System.Drawing.Size(100, 25)
      .Text = modPrv.resTek.GetStrRob("p-pecati")
      ' FromFile reads the icon from the program folder and throws if the file is not there.
      .Image = System.Drawing.Image.FromFile(PatekaExe & "print.ico")
      .ImageAlign = ContentAlignment.BottomLeft
      .FlatStyle = FlatStyle.Popup
      .BackColor = System.Drawing.Color.FromArgb(&HF7, &HD6, &HD6)
    End With

    With btnPreview
      .Location = New System.Drawing.Point(900, 0)
      .Size = New System.Drawing.Size(100, 25)
      .Font = New Font(fontTekNum, 10)
      .Text = "Preview"
      .FlatStyle = FlatStyle.Popup
      .BackColor = System.Drawing.Color.FromArgb(&HD6, &HD6, &HE7)
    End With

    With btnExcel
      .Location = New System.Drawing.Point(900, 52)
      .Size = New System.Drawing.Size(100, 25)
      .Text = "Excel"
      .Font = New Font(fontTekNum, 10)
      .FlatStyle = FlatStyle.Popup
      .BackColor = System.Drawing.Color.FromArgb(&HCC, &HE8, &HD6)
    End With

    With btnTxt
      .Location = New System.Drawing.Point(900, 80)
      .Size = New System.Drawing.Size(30, 20)
      .Text = "txt"
      ' Keeps the button's current font size and changes only the font family.
      .Font = New Font(fontTekNum, .Font.Size)
      .FlatStyle = FlatStyle.Popup
      .BackColor = System.Drawing.Color.FromArgb(&HF7, &HD6, &HD6)
    End With

    With btnSearch
      .Location = New System.Drawing.Point(760, 50)
      .Size = New System.Drawing.Size(130, 23)
      .Text = "F10: " & modPrv.resTek.GetStrRob("p-baraj")
      .Font = New Font(fontTekNum, 10)
      .FlatStyle = FlatStyle.Popup
      .BackColor = System.Drawing.Color.FromArgb(&HCC, &HE8, &HD6)
    End With

    With txtSearch
      .Location = New System.Drawing.Point(760, 22)
      .Size = New System.Drawing.Size(130, 25)
      .Text = ""
      .Font = New Font(fontTekNum, 10)
    End With

    With lblSpecInfo
      .Location = New System.Drawing.Point(700, 35)
      .Size = New System.Drawing.Size(200, 25)
      .Font = New Font(fontTekNum, 12, System.Drawing.FontStyle.Regular)
    End With

    With lblNaslovGrid1
      .Location = New System.Drawing.Point(15, 5)
      .Size = New System.Drawing.Size(500, 50)
    End With

    With lblNaslovGrid2
      .Location = New System.Drawing.Point(520, 5)
      .Size = New System.Drawing.Size(400, 50)
    End With

    ' The headings start as the comment and author; PostTekRep may append description lines to
    ' them.
    lblNaslovGrid1.Text = sKomentar
    lblNaslovGrid2.Text = sAvtor

    pnlGore.Height = 75
    pnlGore.Dock = DockStyle.Top




    Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

  End Sub


  Public Sub PostTekRep(ByVal KomandaSql As SqlClient.SqlCommand)
    ' With an empty procedure name nothing is filled, so the empty-table check below finds no
    ' table, and the resulting exception is swallowed.
    If sImeStProc <> "" Then
      iAdapt.SelectCommand = KomandaSql
      iAdapt.Fill(dsTek, sImeStProc)
    End If

    If Not Opisi Is Nothing Then
      Dim UbKolOpisi As Integer = UBound(Opisi)
      Dim IOpisi As Integer
      Dim JOpisi As Integer
      Dim str As String
      Dim str1 As String
      Dim stv() As String
      Dim KOpisi As Integer

      ' Runs to one below the upper bound, so the last entry of Opisi is not added; with three
      ' entries, only indices 0 and 1 are used.
      For IOpisi = 0 To UbKolOpisi - 1
        str = ""
        str1 = Opisi(IOpisi).ToString.Trim
        ' Example: 'Od'+Chr(13)+'Do' loses its quotes, splits into "Od" and "Do", and becomes CRLF
        ' Od CRLF Do.
        str1 = Replace(str1, "'", "")
        stv = Split(str1, "+Chr(13)+")
        KOpisi = UBound(stv)

        For JOpisi = 0 To KOpisi
          str = str & vbCrLf & stv(JOpisi)
        Next

        ' Even indices go to the left heading and odd ones to the right; Trim removes the leading
        ' CRLF when the label was empty.
        If IOpisi Mod 2 = 0 Then
          lblNaslovGrid1.Text = lblNaslovGrid1.Text & str
          lblNaslovGrid1.Text = lblNaslovGrid1.Text.Trim
        Else
          lblNaslovGrid2.Text = lblNaslovGrid2.Text & str
          lblNaslovGrid2.Text = lblNaslovGrid2.Text.Trim
        End If
      Next
    End If

    Try
      ' The Try covers the case where dsTek has no table named after the procedure.
      If bIzlezPriPrazen AndAlso dsTek.Tables(sImeStProc).Rows.Count < 1 Then
        PrzTabela = True
        Exit Sub
      End If
    Catch
    End Try

    ' DataSet is a reference type, so dsTekOrig and dsTek point to the same object after this
    ' line.
    dsTekOrig = dsTek

    If sOutput = "P" AndAlso sDraft Then
      Exit Sub
    End If

    If sOutput = "G" Then 'liste

      Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.dgIzv, Me.pnlGore})

      dgIzv.PerformLayout()

      pnlGore.Controls.AddRange(New System.Windows.Forms.Control() {btnTxt, btnPecati, btnExcel, btnSearch, txtSearch, Me.btnPreview, btnTxt, lblSpecInfo, lblNaslovGrid1, lblNaslovGrid2})

      dgIzv.CaptionVisible = False
      Me.ActiveControl = dgIzv
    ElseIf sOutput = "E" OrElse sOutput = "P" OrElse sOutput = "XLS" Then
      ' The path is PatekaRep plus the report name, passed through ProbajDrugoImeFirma_RPT with
      ' TekParam.FirmaRPT, with ".rpt" appended.
      oRpt.Load(ProbajDrugoImeFirma_RPT(PatekaRep & sImeRep, TekParam.FirmaRPT) & ".rpt")

      ' Printer order: a non-blank DajPrinter result first, then sCustomPrn if it is non-empty;
      ' otherwise the printer saved in the report stays.
      sPrn = DajPrinter()
      If sPrn.Trim <> "" Then
        oRpt.PrintOptions.PrinterName = sPrn
      Else
        If sCustomPrn <> "" Then
          oRpt.PrintOptions.PrinterName = sCustomPrn
        End If
      End If

      If sPaperFormat = "A5" Then
        oRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
      ElseIf sPaperFormat <> "" Then

        oRpt.PrintOptions.PaperSize = DajPaperID(oRpt.PrintOptions.PrinterName, sPaperFormat)

      Else
        oRpt.PrintOptions.PaperSize = 0 'blank ne stava ni A4
      End If


      Dim DoluX As Integer
      Dim GoreX As Integer
      Dim DoluY As Integer
      Dim GoreY As Integer
      Dim Margini As CrystalDecisions.Shared.PageMargins

      ' Orientation and the 5-unit left margin are applied only for "P" and "E"; for "XLS" only
      ' the label positions change, with y 780 for landscape and y 1120 for portrait.
      If sOrientation = "L" Then
        If sOutput = "P" Or sOutput = "E" Then
          oRpt.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Landscape
          Margini = oRpt.PrintOptions.PageMargins
          Margini.leftMargin = 5
          oRpt.PrintOptions.ApplyPageMargins(Margini)
        End If
        DoluX = 30
        GoreX = 30
        DoluY = 780
        GoreY = 10
      Else
        If sOutput = "P" Or sOutput = "E" Then
          oRpt.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Portrait
        End If
        DoluX = 30
        GoreX = 30
        DoluY = 1120
        GoreY = 10

      End If

      With lblDolu
        .Location = New System.Drawing.Point(DoluX, DoluY)
        .BringToFront()
        .Text = " "
      End With

      With lblGore
        .Location = New System.Drawing.Point(GoreX, GoreY)
        .BringToFront()
        .Text = " "
      End With


      ' The two blank labels are placed inside the viewer at the positions chosen above.
      crViewer.Controls.Add(lblDolu)
      crViewer.Controls.Add(lblGore)

      crViewer.Dock = DockStyle.Fill
      Me.Controls.Add(crViewer)

    End If
  End Sub

  ''' <summary>
  ''' The given DataSet takes priority over dsTek; when there is no stored procedure name, no data
  ''' source is bound.
  ''' </summary>
  Private Sub PolniRptSoPodat(ByVal dsPoinakovOpc As DataSet)
    If sImeStProc <> "" Then
      If Not dsPoinakovOpc Is Nothing Then
        oRpt.SetDataSource(dsPoinakovOpc)
      Else
        oRpt.SetDataSource(dsTek)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Each overload forwards to the four-argument Startuvaj, passing Nothing for the values it does
  ''' not take.
  ''' </summary>
  Public Sub Startuvaj(ByVal FiltTab As IzvPreglOpst.FilterTabela)
    Startuvaj(Nothing, "", FiltTab, Nothing)
  End Sub

  Public Sub Startuvaj()
    Startuvaj(Nothing, "", Nothing, Nothing)
  End Sub

  Public Sub Startuvaj(ByVal SufiksXml As String)
    Startuvaj(Nothing, SufiksXml, Nothing, Nothing)
  End Sub

  Public Sub Startuvaj(ByVal acSpremniVrednosti() As Object)
    Startuvaj(acSpremniVrednosti, "", Nothing, Nothing)
  End Sub

  Public Sub Startuvaj(ByVal acSpremniVrednosti() As Object, ByVal SufiksXml As String)
    Startuvaj(acSpremniVrednosti, SufiksXml, Nothing, Nothing)
  End Sub

  ''' <summary>
  ''' Lookup order: bPecatar if set; otherwise Zemi.AltPrn when bImaAltPrn is True; otherwise the
  ''' list item at the list's TopIndex; then Zemi.DrugDefPrn; and an empty string last.
  ''' </summary>
  Private Shared Function DajPrinter() As String
    Dim sDrug As String
    sDrug = Konv.ObjVoStr(Zemi.DrugDefPrn)
    If bPecatar = "" Then
      If Not bImaAltPrn Then

        If modPrv.oForm.lstPrinteri.Items.Count > 0 Then
          Dim Indeks As Integer

          Indeks = modPrv.oForm.lstPrinteri.TopIndex
          ' A TopIndex of 0 skips the list, so with the list scrolled to the top the result comes
          ' from Zemi.DrugDefPrn or is empty.
          If Indeks <> 0 Then
            modPrv.oForm.lstPrinteri.SetSelected(Indeks, True)
            ' Selecting the item also changes the selection on the shared form's list before its
            ' text is returned.
            Return Konv.ObjVoStr(modPrv.oForm.lstPrinteri.SelectedItem)
          End If

        End If
        If sDrug <> "" Then
          Return sDrug
        End If
      Else
        Return Zemi.AltPrn
      End If

    Else
      Return bPecatar
    End If
    Return ""
  End Function

  ''' <summary>
  ''' Returns the trimmed report title from the main form's text box, or an empty string when it
  ''' holds only spaces.
  ''' </summary>
  Private Shared Function DajNaslovIzv() As String
    If modPrv.oForm.txtNaslovIzv.Text.Trim <> "" Then
      Return modPrv.oForm.txtNaslovIzv.Text.Trim
    Else
      Return ""
    End If
  End Function

End Class
