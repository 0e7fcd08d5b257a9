' Part of a preview form that shows a report either in a data grid (output "G") or through the
' Crystal Reports document held in oRpt, which is shared by the layout, description and parameter
' methods. FormatFaktLogo, PopolFlaOpisi and DaliRekap each modify that report document in place:
' section heights, object fonts and positions, formula texts and the Casovi parameter. Grid
' refreshes go through Refreshiraj, and two timers keep resize refreshes from running until
' bStabiliziran has been set. The row search keeps the last matching row in bPoslRedSearch, so
' repeated clicks move on through the table and wrap to the top. Two shared helpers resolve the
' default printer and a paper kind number, and the properties are plain wrappers over backing
' fields.
Partial Public Class IzvPreglOpst
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Marks the grid as unstable through StabilnoPostavi; it is the first step of each grid
    ''' refresh in Refreshiraj.
    ''' </summary>
    Private Sub PocetnoRefreshiraj()
        dgIzv.StabilnoPostavi(NasDataGrid.GridStabilnosti.Nestabilen)
    End Sub

    ''' <summary>
    ''' Does nothing unless the output is the grid ("G"). The Invalidate call queues a repaint, and
    ''' DoEvents runs pending messages so the repaint happens before control returns to the caller.
    ''' </summary>
    Private Sub Refreshiraj()
        If sOutput = "G" Then
            Call PocetnoRefreshiraj()
            Me.dgIzv.Invalidate()
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub


    ''' <summary>
    ''' Stores the copy count in bKolkuKopii; the setter does no range check, so zero or negative
    ''' values are kept as given.
    ''' </summary>
    Public Property KolkuKopii() As Integer
        'KolkuKopii
        Get
            Return bKolkuKopii
        End Get
        Set(ByVal Value As Integer)
            bKolkuKopii = Value
        End Set
    End Property

    ''' <summary>
    ''' Stores the printer name in bPecatar as given, including an empty string.
    ''' </summary>
    Public Property Pecatar() As String
        'Pecatar
        Get
            Return bPecatar
        End Get
        Set(ByVal Value As String)
            bPecatar = Value
        End Set
    End Property

    ''' <summary>
    ''' Signature for a callback that receives this form and the current DataSet.
    ''' </summary>
    Public Delegate Sub DraftPecati(ByVal VoIzv As IzvPreglOpst, ByVal dsTekoven As System.Data.DataSet)

    Public Property FixniColVoExcel() As Boolean
        'FixniColVoExcel
        Get
            Return FixniColXLS
        End Get
        Set(ByVal Value As Boolean)
            FixniColXLS = Value
        End Set
    End Property

    Public Property PraznaTabela() As Boolean
        'PraznaTabela
        Get
            Return PrzTabela
        End Get
        Set(ByVal Value As Boolean)
            PrzTabela = Value
        End Set
    End Property

    Public Property IzlezPriPrazen() As Boolean
        'IzlezPriPrazen
        Get
            Return bIzlezPriPrazen
        End Get
        Set(ByVal Value As Boolean)
            bIzlezPriPrazen = Value
        End Set
    End Property

    Public Property FixSirKolExcel() As Integer
        'FixSirKolExcel
        Get
            Return bFixSirKolExcel
        End Get
        Set(ByVal Value As Integer)
            bFixSirKolExcel = Value
        End Set
    End Property

    'WriteOnly
    Public WriteOnly Property ZatvGridKogaIzbraNesto() As Boolean
        'ZatvGridKogaIzbraNesto
        Set(ByVal Value As Boolean)
            bZatvGridKogaIzbraNesto = Value
        End Set
    End Property

    Public Property ImaFlaOpisi() As Boolean
        'ImaFlaOpisi
        Get
            Return ImaOpisi
        End Get
        Set(ByVal Value As Boolean)
            ImaOpisi = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds the description texts that PopolFlaOpisi copies into the report's formula fields:
    ''' element 0 goes to "Opis1", element 1 to "Opis2", and so on.
    ''' </summary>
    Public Property FlaOpisi() As String()
        'FlaOpisi
        Get
            Return Opisi
        End Get
        Set(ByVal Value As String())
            Opisi = Value
        End Set
    End Property


    ''' <summary>
    ''' Copies the description array into formula fields of oRpt, so oRpt and Opisi must both be set
    ''' before it runs. Each text is cleaned by ProveriOpis before it becomes the formula text.
    ''' </summary>
    Private Function PopolFlaOpisi() As Boolean

        Dim fflOpisi As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinitions
        Dim oFFld As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinition
        Dim xInd As Integer
        Dim Ind As Integer

        fflOpisi = oRpt.DataDefinition.FormulaFields

        For xInd = 0 To UBound(Opisi) - 1
            ' The field name is built from the 1-based position: xInd = 2 looks up "Opis3".
            oFFld = fflOpisi("Opis" & (xInd + 1).ToString)
            ' ProveriOpis takes the element ByRef, so the trimmed and shortened text is also
            ' written back into the Opisi array.
            oFFld.Text = ProveriOpis(Opisi(xInd))
        Next

    End Function

    ''' <summary>
    ''' Trims the text and removes a trailing "+Chr(13)+" marker, which is nine characters long.
    ''' InStrRev with start -1 searches from the end and returns a 1-based position, so the marker
    ''' is last exactly when that position plus 8 equals the length. Example: "Text+Chr(13)+" has
    ''' length 13, the match is at 5, 5 + 8 = 13, and the first 13 - 9 = 4 characters give "Text". A
    ''' marker that appears only in the middle of the text is left in place.
    ''' </summary>
    Private Shared Function ProveriOpis(ByRef Opis As String) As String
        Dim xInd4 As Integer
        Dim xInd5 As Integer
        Opis = Opis.Trim()
        xInd4 = InStrRev(Opis, "+Chr(13)+", -1)
        xInd5 = Len(Opis)

        If Opis <> "" AndAlso xInd4 > 0 AndAlso xInd4 + 8 = xInd5 Then
            Opis = Mid(Opis, 1, (Len(Opis) - 9))
        End If

        Return Opis
    End Function


    ''' <summary>
    ''' One-shot timer: it disables itself and sets bStabiliziran once. From then on, resize ticks
    ''' are allowed to refresh the grid.
    ''' </summary>
    Private Sub bTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles bTimer.Tick
        bTimer.Enabled = False
        bStabiliziran = True
    End Sub


    ''' <summary>
    ''' Also one-shot per start. It skips the refresh while the grid does not exist or before bTimer
    ''' has set bStabiliziran, so resize events during start-up cause no repaint.
    ''' </summary>
    Private Sub bTimerResize_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles bTimerResize.Tick
        bTimerResize.Enabled = False
        If dgIzv Is Nothing Then Exit Sub
        If Not bStabiliziran Then Exit Sub
        Refreshiraj()
    End Sub

    ''' <summary>
    ''' Adjusts the layout of oRpt for the invoice header, logo and footer. A value of zero or less
    ''' in a coordinate or section height, a Nothing font, or an empty LeftOff leaves the designer's
    ''' setting as it is. The one exception is the Left of tekst4, tekst5 and tekst6, which falls
    ''' back to 840, 4320 and 7920. Subreports get the same position rules but no fonts, and they
    ''' cover fewer field names.
    ''' </summary>
    Public Sub FormatFaktLogo(ByVal FontImePret As Drawing.Font, ByVal FontNsl As Drawing.Font, ByVal FontEMail As Drawing.Font, ByVal FontSlTekst As Drawing.Font, ByVal FontKomint As Drawing.Font, ByVal FontDospeva As Drawing.Font, ByVal FontDolu1 As Drawing.Font, ByVal FontDolu2 As Drawing.Font, ByVal KoordLogo As Koordinati, ByVal KoordKomint As Koordinati, ByVal KoordSlTekst As Koordinati, ByVal LeftOff As String, ByVal KoordDolu4 As Koordinati, ByVal KoordDolu5 As Koordinati, ByVal KoordDolu6 As Koordinati, ByVal KoordDolu7 As Koordinati, ByVal VisMemoGore As Integer, ByVal VisMemoDolu As Integer, ByVal KoordDopTekst As Koordinati)

        Dim oSection As CrystalDecisions.CrystalReports.Engine.Section
        Dim oSections As CrystalDecisions.CrystalReports.Engine.Sections
        Dim oReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject
        Dim oReportObjects As CrystalDecisions.CrystalReports.Engine.ReportObjects
        Dim oFieldObject As CrystalDecisions.CrystalReports.Engine.FieldObject
        Dim oBlobFieldObject As CrystalDecisions.CrystalReports.Engine.BlobFieldObject
        Dim opicture As CrystalDecisions.CrystalReports.Engine.BlobFieldObject
        Dim oText As CrystalDecisions.CrystalReports.Engine.TextObject                          '16.06.2013

        Dim oSubrep As CrystalDecisions.CrystalReports.Engine.SubreportObject
        Dim rptFakt As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim oSubSection As CrystalDecisions.CrystalReports.Engine.Section
        Dim oSubReportObjects As CrystalDecisions.CrystalReports.Engine.ReportObjects
        Dim oSubReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject

        oSections = oRpt.ReportDefinition.Sections              '16.06.2013
        For Each oSection In oSections                          '16.06.2013

            ' Only the sections named exactly "MemoGore" and "MemoDolu" are resized. The name
            ' comparison is case-sensitive, unlike the lowercase object-name checks below.
            If oSection.Name = "MemoGore" AndAlso VisMemoGore > 0 Then
                oSection.Height = VisMemoGore
            End If

            If oSection.Name = "MemoDolu" AndAlso VisMemoDolu > 0 Then
                oSection.Height = VisMemoDolu
            End If

            oReportObjects = oSection.ReportObjects
            For Each oReportObject In oReportObjects
                Select Case oReportObject.Kind
                    Case CrystalDecisions.Shared.ReportObjectKind.BlobFieldObject
                        oBlobFieldObject = oReportObject
                        ' The logo is found by its data source name "picture" in any case. Each of
                        ' its four coordinates is applied on its own, so a partly filled
                        ' Koordinati moves or resizes only those edges.
                        If oBlobFieldObject.DataSource.Name.ToLower = "picture" Then
                            If KoordLogo.Visina > 0 Then oBlobFieldObject.Height = KoordLogo.Visina
                            If KoordLogo.Sirina > 0 Then oBlobFieldObject.Width = KoordLogo.Sirina
                            If KoordLogo.Levo > 0 Then oBlobFieldObject.Left = KoordLogo.Levo
                            If KoordLogo.Gore > 0 Then oBlobFieldObject.Top = KoordLogo.Gore
                        End If
                    Case CrystalDecisions.Shared.ReportObjectKind.FieldObject

                        oFieldObject = oReportObject
                        ' This branch matches on the data source name, while every other branch in
                        ' this Select matches on the object's own name. A field object named
                        ' "imepret" whose data source has another name falls through to the other
                        ' branches.
                        If oFieldObject.DataSource.Name.ToLower = "imepret" Then
                            If Not IsNothing(FontImePret) Then oFieldObject.ApplyFont(FontImePret)
                            If LeftOff <> "" Then oFieldObject.Left = ObjVoInt(LeftOff)
                        ElseIf oFieldObject.Name.ToLower = "adresa" Or oFieldObject.Name.ToLower = "smesto" Or oFieldObject.Name.ToLower = "banka" Or oFieldObject.Name.ToLower = "telefon" Or oFieldObject.Name.ToLower = "smetka" Or oFieldObject.Name.ToLower = "ddvbroj" Then
                            If Not IsNothing(FontNsl) Then oFieldObject.ApplyFont(FontNsl)
                            If LeftOff <> "" Then oFieldObject.Left = ObjVoInt(LeftOff)
                            ' smesto first gets the common left offset and is then moved 4000
                            ' further right. Example: if ObjVoInt(LeftOff) yields 500, smesto ends
                            ' at Left 4500 and the other address fields end at 500.
                            If oFieldObject.Name.ToLower = "smesto" Then
                                If LeftOff <> "" Then oFieldObject.Left = ObjVoInt(LeftOff) + 4000
                            End If
                        ElseIf oFieldObject.Name.ToLower = "email" Then
                            If Not IsNothing(FontEMail) Then oFieldObject.ApplyFont(FontEMail)
                            If LeftOff <> "" Then oFieldObject.Left = ObjVoInt(LeftOff)
                        ElseIf oFieldObject.Name.ToLower = "dokomint" Then
                            If Not IsNothing(FontKomint) Then oFieldObject.ApplyFont(FontKomint)
                            If KoordKomint.Gore > 0 Then oFieldObject.Top = KoordKomint.Gore
                            If KoordKomint.Levo > 0 Then oFieldObject.Left = KoordKomint.Levo
                            If KoordKomint.Sirina > 0 Then oFieldObject.Width = KoordKomint.Sirina
                        ElseIf oFieldObject.Name.ToLower = "dospeva" Or oFieldObject.Name.ToLower = "patnik" Then
                            If Not IsNothing(FontDospeva) Then oFieldObject.ApplyFont(FontDospeva)
                        ElseIf oFieldObject.Name.ToLower = "slobtekst" Then
                            If Not IsNothing(FontSlTekst) Then oFieldObject.ApplyFont(FontSlTekst)
                            If KoordSlTekst.Gore > 0 Then oFieldObject.Top = KoordSlTekst.Gore
                            If KoordSlTekst.Levo > 0 Then oFieldObject.Left = KoordSlTekst.Levo
                            If KoordSlTekst.Sirina > 0 Then oFieldObject.Width = KoordSlTekst.Sirina
                        ElseIf oFieldObject.Name.ToLower = "tekst2" Then
                            If Not IsNothing(FontDolu1) Then oFieldObject.ApplyFont(FontDolu1)
                        ElseIf oFieldObject.Name.ToLower = "tekst3" Then
                            If Not IsNothing(FontDolu2) Then oFieldObject.ApplyFont(FontDolu2)
                        ElseIf oFieldObject.Name.ToLower = "tekst4" Then
                            If KoordDolu4.Gore > 0 Then oFieldObject.Top = KoordDolu4.Gore
                            ' Unlike the other positioned fields, a non-positive Levo does not
                            ' keep the designer value here. It resets Left to a fixed default, so
                            ' tekst4, tekst5 and tekst6 always get a Left value assigned.
                            If KoordDolu4.Levo > 0 Then oFieldObject.Left = KoordDolu4.Levo Else oFieldObject.Left = 840
                        ElseIf oFieldObject.Name.ToLower = "tekst5" Then
                            If KoordDolu5.Gore > 0 Then oFieldObject.Top = KoordDolu5.Gore
                            If KoordDolu5.Levo > 0 Then oFieldObject.Left = KoordDolu5.Levo Else oFieldObject.Left = 4320
                        ElseIf oFieldObject.Name.ToLower = "tekst6" Then
                            If KoordDolu6.Gore > 0 Then oFieldObject.Top = KoordDolu6.Gore
                            If KoordDolu6.Levo > 0 Then oFieldObject.Left = KoordDolu6.Levo Else oFieldObject.Left = 7920
                        ElseIf oFieldObject.Name.ToLower = "doptekst" Then
                            If KoordDopTekst.Gore > 0 Then oFieldObject.Top = KoordDopTekst.Gore
                            If KoordDopTekst.Levo > 0 Then oFieldObject.Left = KoordDopTekst.Levo

                        ElseIf oFieldObject.Name.ToLower = "tekst7" Then            '25.02.2010
                            If KoordDolu7.Gore > 0 Then oFieldObject.Top = KoordDolu7.Gore
                            If KoordDolu7.Levo > 0 Then oFieldObject.Left = KoordDolu7.Levo

                        ElseIf oFieldObject.Name.ToLower = "swift" Then
                            If LeftOff <> "" Then oFieldObject.Left = ObjVoInt(LeftOff)

                        ElseIf oFieldObject.Name.ToLower = "iimeart" Then            '21.01.2004

                        ElseIf oFieldObject.Name.ToLower = "isifart" Then            '14.08.2009

                        ElseIf oFieldObject.Name.ToLower = "iedmera" Then
                        End If

                    Case CrystalDecisions.Shared.ReportObjectKind.TextObject        '16.06.2013
                        oText = oReportObject

                        If oText.Name.ToLower = "nedmera" Then

                        End If

                    ' Each subreport is opened by the subreport object's own name, and all of its
                    ' sections are walked with the same per-kind rules as the main report.
                    Case CrystalDecisions.Shared.ReportObjectKind.SubreportObject       '09.01.2010
                        oSubrep = oReportObject
                        rptFakt = oSubrep.OpenSubreport(oSubrep.Name)

                        For Each oSubSection In rptFakt.ReportDefinition.Sections
                            oSubReportObjects = oSubSection.ReportObjects

                            For Each oSubReportObject In oSubReportObjects
                                Select Case oSubReportObject.Kind
                                    Case CrystalDecisions.Shared.ReportObjectKind.BlobFieldObject
                                        oBlobFieldObject = oSubReportObject
                                        If oBlobFieldObject.DataSource.Name.ToLower = "picture" Then
                                            If KoordLogo.Visina > 0 Then oBlobFieldObject.Height = KoordLogo.Visina
                                            If KoordLogo.Sirina > 0 Then oBlobFieldObject.Width = KoordLogo.Sirina
                                            If KoordLogo.Levo > 0 Then oBlobFieldObject.Left = KoordLogo.Levo
                                            If KoordLogo.Gore > 0 Then oBlobFieldObject.Top = KoordLogo.Gore
                                        End If
                                    Case CrystalDecisions.Shared.ReportObjectKind.FieldObject

                                        oFieldObject = oSubReportObject
                                        ' In the subreport, imepret is matched by object name
                                        ' rather than data source name, and only its Left is
                                        ' changed.
                                        If oFieldObject.Name.ToLower = "imepret" Then
                                            If LeftOff <> "" Then oFieldObject.Left = ObjVoInt(LeftOff)
                                        ElseIf oFieldObject.Name.ToLower = "adresa" Or oFieldObject.Name.ToLower = "smesto" Or oFieldObject.Name.ToLower = "banka" Or oFieldObject.Name.ToLower = "telefon" Or oFieldObject.Name.ToLower = "smetka" Or oFieldObject.Name.ToLower = "ddvbroj" Then
                                            If LeftOff <> "" Then oFieldObject.Left = ObjVoInt(LeftOff)
                                            If oFieldObject.Name.ToLower = "smesto" Then
                                                If LeftOff <> "" Then oFieldObject.Left = ObjVoInt(LeftOff) + 4000
                                            End If
                                        ElseIf oFieldObject.Name.ToLower = "email" Then
                                            If LeftOff <> "" Then oFieldObject.Left = ObjVoInt(LeftOff)

                                        ElseIf oFieldObject.Name.ToLower = "tekst4" Then
                                            If KoordDolu4.Gore > 0 Then oFieldObject.Top = KoordDolu4.Gore
                                            If KoordDolu4.Levo > 0 Then oFieldObject.Left = KoordDolu4.Levo Else oFieldObject.Left = 840
                                        ElseIf oFieldObject.Name.ToLower = "tekst5" Then
                                            If KoordDolu5.Gore > 0 Then oFieldObject.Top = KoordDolu5.Gore
                                            If KoordDolu5.Levo > 0 Then oFieldObject.Left = KoordDolu5.Levo Else oFieldObject.Left = 4320
                                        ElseIf oFieldObject.Name.ToLower = "tekst6" Then
                                            If KoordDolu6.Gore > 0 Then oFieldObject.Top = KoordDolu6.Gore
                                            If KoordDolu6.Levo > 0 Then oFieldObject.Left = KoordDolu6.Levo Else oFieldObject.Left = 7920
                                        ElseIf oFieldObject.Name.ToLower = "tekst7" Then
                                            If KoordDolu7.Gore > 0 Then oFieldObject.Top = KoordDolu7.Gore
                                            If KoordDolu7.Levo > 0 Then oFieldObject.Left = KoordDolu7.Levo
                                        End If
                                End Select
                            Next
                        Next
                End Select
            Next
        Next

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        CistoPrebaraj()
    End Sub

    ''' <summary>
    ''' Finds the next row whose text in any column contains the search text, ignoring case,
    ''' starting after the row found last time. Each cell goes through ObjVoStr before the
    ''' upper-case substring test, and the first matching row ends both loops. An empty search text
    ''' matches every row, because IndexOf of "" returns 0, so each click moves one row down.
    ''' </summary>
    Private Sub CistoPrebaraj()
        Dim xInd1 As Integer
        Dim xInd2 As Integer
        Dim xInd3 As Integer

        Dim brRedovi As Integer
        Dim brKoloni As Integer
        Dim ColIme As Integer

        Dim tSearch As String
        Dim xPoz As Integer

        Dim tb As System.Data.DataTable
        Dim dtrw As System.Data.DataRow

        tSearch = txtSearch.Text.Trim.ToUpper

        ' Searches gTabelata, not the grid's view. The found index is the DataTable row index,
        ' which is then used as the grid row.
        tb = gTabelata

        If tb Is Nothing Then Exit Sub
        brRedovi = tb.Rows.Count
        brKoloni = tb.Columns.Count

        ' The search starts after the last hit; bPoslRedSearch must hold the previous match for
        ' repeated clicks to advance.
        xInd3 = bPoslRedSearch + 1

        xPoz = -1

        For xInd1 = xInd3 To brRedovi - 1              'od momentalen red
            dtrw = tb.Rows(xInd1)
            With dtrw
                For xInd2 = 0 To brKoloni - 1
                    ColIme = xInd2
                    If ObjVoStr(.Item(ColIme)).ToUpper.IndexOf(tSearch) >= 0 Then
                        xPoz = xInd1
                        Exit For
                    End If
                Next
                If xPoz >= 0 Then Exit For        'za da prestane so oprebaruvanje
            End With
        Next

        ' Wrap-around pass from row 0 up to and including the previous hit. Example: with 5 rows
        ' and the last hit at row 2, the first pass checks rows 3 and 4 and this pass checks rows
        ' 0 to 2, so a single matching row is found again.
        If xPoz < 0 AndAlso xInd3 > 0 Then
            For xInd1 = 0 To xInd3 - 1                    'od pocetok po momentalniot red
                dtrw = tb.Rows(xInd1)
                With dtrw
                    For xInd2 = 0 To brKoloni - 1
                        ColIme = xInd2
                        If ObjVoStr(.Item(ColIme)).ToUpper.IndexOf(tSearch) >= 0 Then
                            xPoz = xInd1
                            Exit For
                        End If
                    Next
                    If xPoz >= 0 Then Exit For        'za da prestane so oprebaruvanje
                End With
            Next
        End If

        ' Errors from moving the grid to the row or focusing it are swallowed here, so
        ' bPoslRedSearch may already point to the new row when the grid move fails.
        Try
            If xPoz >= 0 Then
                bPoslRedSearch = xPoz
                dgIzv.CurrentRowIndex = xPoz
                dgIzv.Focus()
            Else
                MsgBox("No items found")
            End If
        Catch
        End Try

        ' The repaint runs whether or not a match was found. Refreshiraj only acts for grid
        ' output, while the following Invalidate and DoEvents run for every output.
        Refreshiraj()
        Me.dgIzv.Invalidate()
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Returns the numeric paper kind for the paper whose PaperName exactly matches ImePaperKind,
    ''' with case counted, on the given printer. An empty printer name means the default printer.
    ''' The result is 0 when no default printer exists or no paper name matches, and the first
    ''' matching entry wins.
    ''' </summary>
    Private Shared Function DajPaperID(ByVal ImePrn As String, ByVal ImePaperKind As String) As Integer
        Dim Prn As System.Drawing.Printing.PrintDocument
        Dim xInd As Integer
        Dim Papirot As Integer = 0

        If ImePrn = "" Then
            ImePrn = DajDefaultPrinter()
            If ImePrn = "" Then Return Papirot
        End If

        Prn = New System.Drawing.Printing.PrintDocument()
        Prn.PrinterSettings.PrinterName = ImePrn
        For xInd = 0 To Prn.PrinterSettings.PaperSizes.Count - 1
            If Prn.PrinterSettings.PaperSizes(xInd).PaperName = ImePaperKind Then
                ' The number is read from the PaperSize's non-public instance field "kind" through
                ' reflection rather than from a public property, and CInt converts whatever value
                ' that field holds.
                Papirot = CInt(Prn.PrinterSettings.PaperSizes(xInd).GetType().GetField("kind", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic).GetValue(Prn.PrinterSettings.PaperSizes(xInd)))
                Exit For
            End If
        Next

        Return Papirot

    End Function

    ''' <summary>
    ''' A new PrintDocument starts with the default printer's settings. Its name is returned only
    ''' when those settings are valid, and any exception also gives an empty string.
    ''' </summary>
    Private Shared Function DajDefaultPrinter() As String
        Dim prn As New System.Drawing.Printing.PrintDocument()

        Try
            Dim Printerot As String = prn.PrinterSettings.PrinterName
            If prn.PrinterSettings.IsValid Then
                Return Printerot
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Picks a per-firm variant of a report name. Example: "Fakt" with "ABC" gives "Fakt_ABC" if
    ''' "Fakt_ABC.rpt" exists, otherwise "Fakt". A relative name is checked against the current
    ''' directory, and the result never includes the ".rpt" extension.
    ''' </summary>
    Private Function ProbajDrugoImeFirma_RPT(ByVal wImeRpt As String, ByVal wFirmaRPT As String) As String

        Dim wIzberiImeRPT As String

        If wFirmaRPT.Trim = "" Then Return wImeRpt

        wIzberiImeRPT = wImeRpt + "_" + wFirmaRPT.Trim

        If System.IO.File.Exists(wIzberiImeRPT & ".rpt") = False Then
            Return wImeRpt
        End If

        Return wIzberiImeRPT

    End Function


    ''' <summary>
    ''' Sets the report parameter "Casovi" to the given number on oRpt; the report must define a
    ''' parameter with that name.
    ''' </summary>
    Public Sub DaliRekap(ByVal Casovi As Integer)

        Dim pvParameter As CrystalDecisions.Shared.ParameterDiscreteValue

        ' The Casovi parameter is set only for the E, P and XLS outputs; any other output leaves
        ' the report's current value, and the grid (G) has no report document.
        If sOutput = "E" Or sOutput = "P" Or sOutput = "XLS" Then

            pvParameter = New CrystalDecisions.Shared.ParameterDiscreteValue

            pvParameter.Value = Casovi

            ' pvCollection is a shared field that is reused. Clearing it first makes the parameter
            ' receive only this one value instead of adding to values from an earlier call.
            pvCollection.Clear()
            pvCollection.Add(pvParameter)

            oRpt.DataDefinition.ParameterFields("Casovi").ApplyCurrentValues(pvCollection)

        End If

    End Sub

    ''' <summary>
    ''' Signature for a callback that gets a DataTable to filter.
    ''' </summary>
    Public Delegate Sub FilterTabela(ByVal Tabela As System.Data.DataTable)
End Class
