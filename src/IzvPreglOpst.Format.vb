' Adjusts the layout of Crystal Reports documents held by the form before they are shown.
' FormatFaktLogo walks every section and object of the form's report oRpt. It moves, resizes or
' re-fonts objects picked out by name, using the fonts, coordinates and flags passed in, and it
' repeats the footer placement inside subreports. FormatImeLatinica re-fonts article-name fields
' in a given report and, recursively, in all of its subreports. FormatProred and PrikUser also
' work on oRpt and read the form-level values sProred, sImeRep and ImeNaUserot, so oRpt must be
' loaded before any of them runs.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing
Imports System.Drawing.Imaging
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices


Partial Public Class IzvPreglOpst
    Inherits System.Windows.Forms.Form

#Region "оперативна паметшт"

#End Region
#Region "Формат на фактури и логаа"


    ''' <summary>
    ''' Each Koordinati argument is applied one value at a time, and only where that value is
    ''' greater than zero, so a zero keeps the position or size from the report design. A font
    ''' passed as Nothing likewise keeps the designed font. LeftOff is a number held as text; when
    ''' it is not empty, it becomes the shared left edge of the header fields. PrikPodg and the Logo
    ''' table's PrikPakuv value choose between preset widths for the article columns.
    ''' </summary>
    Public Sub FormatFaktLogo(ByVal FontImePret As Font, ByVal FontNsl As Font, ByVal FontEMail As Font, ByVal FontSlTekst As Font, ByVal FontKomint As Font, _
        ByVal FontDospeva As Font, ByVal FontDolu1 As Font, ByVal FontDolu2 As Font, ByVal KoordLogo As Koordinati, ByVal KoordKomint As Koordinati, ByVal KoordSlTekst As Koordinati, _
        ByVal LeftOff As String, ByVal KoordDolu4 As Koordinati, ByVal KoordDolu5 As Koordinati, ByVal KoordDolu6 As Koordinati, ByVal KoordDolu7 As Koordinati, _
        ByVal PrikPodg As String, ByVal VisMemoGore As Integer, ByVal VisMemoDolu As Integer, ByVal KoordDopTekst As Koordinati)

        ' Read from the first row of the Logo table in dsTek, so that table needs at least one row
        ' or this line throws. Below, only the value "D" is tested.
        Dim IznosSoDDV$ = Konv.ObjVoStr(dsTek.Tables("Logo").Rows(0)("PrikPakuv"))

        Dim rptSections As Sections = oRpt.ReportDefinition.Sections
        Dim rptSection As Section
        For Each rptSection In rptSections

            ' A memo section's height changes only for a positive argument; zero or less keeps the
            ' designed height.
            If rptSection.Name = "MemoGore" Then
                If VisMemoGore > 0 Then
                    rptSection.Height = VisMemoGore
                End If
            End If
            If rptSection.Name = "MemoDolu" Then
                If VisMemoDolu > 0 Then
                    rptSection.Height = VisMemoDolu
                End If
            End If

            Dim rptObjects As ReportObjects = rptSection.ReportObjects
            Dim rptObject As ReportObject
            For Each rptObject In rptObjects
                ' Objects are matched first on kind and then on name. Within a kind, only the
                ' first matching name branch applies, and objects whose names match nothing are
                ' left untouched.
                Select Case rptObject.Kind
                    Case ReportObjectKind.BlobFieldObject
                        Dim pictObj As BlobFieldObject
                        pictObj = DirectCast(rptObject, BlobFieldObject)
                        ' The logo picture is found by its data source name compared in lower
                        ' case, so the database field may be named picture in any casing.
                        If pictObj.DataSource.Name.ToLower = "picture" Then
                            ' Each logo coordinate is checked on its own. For example, Visina 1200
                            ' with the other three at 0 changes only the height and keeps the
                            ' designed place and width.
                            If KoordLogo.Visina > 0 Then
                                pictObj.Height = KoordLogo.Visina
                            End If
                            If KoordLogo.Sirina > 0 Then
                                pictObj.Width = KoordLogo.Sirina
                            End If
                            If KoordLogo.Levo > 0 Then
                                pictObj.Left = KoordLogo.Levo
                            End If
                            If KoordLogo.Gore > 0 Then
                                pictObj.Top = KoordLogo.Gore
                            End If
                        End If
                    Case ReportObjectKind.FieldObject
                        Dim fieldObj As FieldObject
                        fieldObj = DirectCast(rptObject, FieldObject)
                        ' This branch compares the data source name, while every later branch
                        ' compares the object's own name.
                        If fieldObj.DataSource.Name.ToLower = "imepret" Then
                            If Not IsNothing(FontImePret) Then
                                fieldObj.ApplyFont(FontImePret)
                            End If
                            If LeftOff <> "" Then
                                fieldObj.Left = Konv.ObjVoInt(LeftOff)
                            End If
                        ElseIf fieldObj.Name.ToLower = "adresa" Or fieldObj.Name.ToLower = "smesto" Or fieldObj.Name.ToLower = "banka" Or fieldObj.Name.ToLower = "telefon" Or fieldObj.Name.ToLower = "smetka" Or fieldObj.Name.ToLower = "ddvbroj" Then
                            ' The six fields named in this branch share FontNsl and, when LeftOff
                            ' is given, the same left edge.
                            If Not IsNothing(FontNsl) Then
                                fieldObj.ApplyFont(FontNsl)
                            End If
                            If LeftOff <> "" Then
                                fieldObj.Left = Konv.ObjVoInt(LeftOff)
                            End If
                            ' smesto is set twice: first to the shared edge above, then to this
                            ' offset, so it sits 4000 units to the right of the others. With
                            ' LeftOff "500", the other fields get Left 500 and smesto gets 4500.
                            If fieldObj.Name.ToLower = "smesto" Then
                                If LeftOff <> "" Then
                                    fieldObj.Left = Konv.ObjVoInt(LeftOff) + 4000
                                End If
                            End If
                        ElseIf fieldObj.Name.ToLower = "email" Then
                            If Not IsNothing(FontEMail) Then
                                fieldObj.ApplyFont(FontEMail)
                            End If
                            If LeftOff <> "" Then
                                fieldObj.Left = Konv.ObjVoInt(LeftOff)
                            End If
                        ElseIf fieldObj.Name.ToLower = "dokomint" Then
                            If Not IsNothing(FontKomint) Then
                                fieldObj.ApplyFont(FontKomint)
                            End If
                            ' dokomint can be moved and widened, but its height is never changed
                            ' here.
                            If KoordKomint.Gore > 0 Then
                                fieldObj.Top = KoordKomint.Gore
                            End If
                            If KoordKomint.Levo > 0 Then
                                fieldObj.Left = KoordKomint.Levo
                            End If
                            If KoordKomint.Sirina > 0 Then
                                fieldObj.Width = KoordKomint.Sirina
                            End If
                        ElseIf fieldObj.Name.ToLower = "dospeva" Or fieldObj.Name.ToLower = "patnik" Then
                            If Not IsNothing(FontDospeva) Then
                                fieldObj.ApplyFont(FontDospeva)
                            End If
                        ElseIf fieldObj.Name.ToLower = "slobtekst" Then
                            If Not IsNothing(FontSlTekst) Then
                                fieldObj.ApplyFont(FontSlTekst)
                            End If
                            If KoordSlTekst.Gore > 0 Then
                                fieldObj.Top = KoordSlTekst.Gore
                            End If
                            If KoordSlTekst.Levo > 0 Then
                                fieldObj.Left = KoordSlTekst.Levo
                            End If
                            If KoordSlTekst.Sirina > 0 Then
                                fieldObj.Width = KoordSlTekst.Sirina
                            End If
                        ElseIf fieldObj.Name.ToLower = "tekst2" Then
                            If Not IsNothing(FontDolu1) Then
                                fieldObj.ApplyFont(FontDolu1)
                            End If
                        ElseIf fieldObj.Name.ToLower = "tekst3" Then
                            If Not IsNothing(FontDolu2) Then
                                fieldObj.ApplyFont(FontDolu2)
                            End If
                        ElseIf fieldObj.Name.ToLower = "tekst4" Then
                            ' tekst4, tekst5 and tekst6 always get a left edge: the given Levo
                            ' when it is positive, otherwise the fixed 840, 4320 or 7920. In
                            ' contrast, tekst7 and doptekst keep their designed left edge when
                            ' Levo is zero.
                            If KoordDolu4.Gore > 0 Then
                                fieldObj.Top = KoordDolu4.Gore
                            End If
                            If KoordDolu4.Levo > 0 Then
                                fieldObj.Left = KoordDolu4.Levo
                            Else
                                fieldObj.Left = 840
                            End If
                        ElseIf fieldObj.Name.ToLower = "tekst5" Then
                            If KoordDolu5.Gore > 0 Then
                                fieldObj.Top = KoordDolu5.Gore
                            End If
                            If KoordDolu5.Levo > 0 Then
                                fieldObj.Left = KoordDolu5.Levo
                            Else
                                fieldObj.Left = 4320
                            End If
                        ElseIf fieldObj.Name.ToLower = "tekst6" Then
                            If KoordDolu6.Gore > 0 Then
                                fieldObj.Top = KoordDolu6.Gore
                            End If
                            If KoordDolu6.Levo > 0 Then
                                fieldObj.Left = KoordDolu6.Levo
                            Else
                                fieldObj.Left = 7920
                            End If
                        ElseIf fieldObj.Name.ToLower = "doptekst" Then
                            If KoordDopTekst.Gore > 0 Then
                                fieldObj.Top = KoordDopTekst.Gore
                            End If
                            If KoordDopTekst.Levo > 0 Then
                                fieldObj.Left = KoordDopTekst.Levo
                            End If
                        ElseIf fieldObj.Name.ToLower = "tekst7" Then
                            If KoordDolu7.Gore > 0 Then
                                fieldObj.Top = KoordDolu7.Gore
                            End If
                            If KoordDolu7.Levo > 0 Then
                                fieldObj.Left = KoordDolu7.Levo

                            End If
                        ElseIf fieldObj.Name.ToLower = "swift" Then
                            ' swift follows only LeftOff; its font is not changed.
                            If LeftOff <> "" Then
                                fieldObj.Left = Konv.ObjVoInt(LeftOff)
                            End If

                            '13.10.2011
                            '  zatoa sto FaktStand go zema i go stava pela sirina vo
                            'objectview od VoidRTF
                        ElseIf fieldObj.Name.ToLower = "iimeart" Then
                            ' With PrikPodg "D", iimeart is always narrowed to 2100 and moved to
                            ' 1940, whatever IznosSoDDV holds. Without PrikPodg "D", it is widened
                            ' to 3720 only when IznosSoDDV is not "D"; otherwise it keeps its
                            ' design.
                            If IznosSoDDV <> "D" Then
                                If PrikPodg = "D" Then
                                    fieldObj.Width = 2100
                                    fieldObj.Left = 1940
                                Else
                                    fieldObj.Width = 3720
                                End If
                            Else
                                If PrikPodg = "D" Then
                                    fieldObj.Width = 2100
                                    fieldObj.Left = 1940
                                End If
                            End If
                        ElseIf fieldObj.Name.ToLower = "isifart" Then
                            ' isifart is narrowed only when PrikPodg is "D", the same case in
                            ' which iimeart is narrowed to 2100 above.
                            If PrikPodg = "D" Then
                                fieldObj.Width = 1725
                            End If
                        ElseIf fieldObj.Name.ToLower = "iedmera" Then
                            ' iedmera is matched only to stop further handling; nothing about it
                            ' is changed.
                            Exit Select
                        End If


                    Case ReportObjectKind.TextObject
                        Dim txtObj As TextObject
                        txtObj = DirectCast(rptObject, TextObject)
                        ' The nedmera label moves to 4980 whenever IznosSoDDV is not "D",
                        ' independent of PrikPodg.
                        If txtObj.Name.ToLower = "nedmera" Then
                            If IznosSoDDV <> "D" Then
                                txtObj.Left = 4980
                            End If
                        End If

                    Case ReportObjectKind.SubreportObject
                        Dim subObj As SubreportObject
                        subObj = DirectCast(rptObject, SubreportObject)
                        ' Every subreport object found opens the subreport named FakturaFooter,
                        ' not its own name. As a result, the same footer is formatted again for
                        ' each subreport object met in any section.
                        Dim rptDoc As ReportDocument = subObj.OpenSubreport("FakturaFooter")
                        Dim suSection As Section
                        For Each suSection In rptDoc.ReportDefinition.Sections

                            Dim suObjects As ReportObjects = suSection.ReportObjects
                            Dim suObject As ReportObject
                            ' Inside the footer, only field objects named tekst4 to tekst7 are
                            ' placed, using the same positive-only rule and fallback left edges as
                            ' the main report. No fonts are applied here.
                            For Each suObject In suObjects
                                Select Case suObject.Kind
                                    Case ReportObjectKind.FieldObject
                                        If suObject.Name.ToLower = "tekst4" Then
                                            If KoordDolu4.Gore > 0 Then
                                                suObject.Top = KoordDolu4.Gore
                                            End If
                                            If KoordDolu4.Levo > 0 Then
                                                suObject.Left = KoordDolu4.Levo
                                            Else
                                                suObject.Left = 840
                                            End If
                                        ElseIf suObject.Name.ToLower = "tekst5" Then
                                            If KoordDolu5.Gore > 0 Then
                                                suObject.Top = KoordDolu5.Gore
                                            End If
                                            If KoordDolu5.Levo > 0 Then
                                                suObject.Left = KoordDolu5.Levo
                                            Else
                                                suObject.Left = 4320
                                            End If
                                        ElseIf suObject.Name.ToLower = "tekst6" Then
                                            If KoordDolu6.Gore > 0 Then
                                                suObject.Top = KoordDolu6.Gore
                                            End If
                                            If KoordDolu6.Levo > 0 Then
                                                suObject.Left = KoordDolu6.Levo
                                            Else
                                                suObject.Left = 7920
                                            End If
                                        ElseIf suObject.Name.ToLower = "tekst7" Then
                                            If KoordDolu7.Gore > 0 Then
                                                suObject.Top = KoordDolu7.Gore
                                            End If
                                            If KoordDolu7.Levo > 0 Then
                                                suObject.Left = KoordDolu7.Levo
                                            End If
                                        End If
                                End Select
                            Next
                        Next
                End Select
            Next
        Next

    End Sub


#End Region
#Region "FormatImeLatinica"

    ''' <summary>
    ''' The font size comes from the FaktFont8 parameter: 8 points for "D" or "K", otherwise 9,
    ''' always in the LorriBex.fontTekNum family. A field gets the font when either its data source
    ''' name or its object name contains imeart in any casing, so a field named iimeart matches too.
    ''' </summary>
    Private Sub FormatImeLatinica(ByVal KojRep As ReportDocument)


        Dim PromFont$ = TekParam.ZemiStr("FaktFont8").Trim
        Dim FormFont As New Font(LorriBex.fontTekNum, 9, FontStyle.Regular)
        ' The 9-point font is disposed before it is replaced, so only one Font object is held at a
        ' time.
        If PromFont = "D" OrElse PromFont = "K" Then
            FormFont.Dispose()
            FormFont = New Font(LorriBex.fontTekNum, 8, FontStyle.Regular)
        End If

        Dim rptSections As Sections = KojRep.ReportDefinition.Sections
        Dim rptSection As Section
        For Each rptSection In rptSections
            Dim rptObjects As ReportObjects = rptSection.ReportObjects
            Dim rptObject As ReportObject
            For Each rptObject In rptObjects
                Select Case rptObject.Kind
                    Case ReportObjectKind.FieldObject
                        Dim fieldObj As FieldObject
                        fieldObj = DirectCast(rptObject, FieldObject)
                        If fieldObj.DataSource.Name.ToLower Like "*imeart*" Then
                            fieldObj.ApplyFont(FormFont)
                        End If
                        If fieldObj.Name.ToLower Like "*imeart*" Then
                            fieldObj.ApplyFont(FormFont)
                        End If

                    Case ReportObjectKind.SubreportObject
                        Dim subObj As SubreportObject
                        subObj = DirectCast(rptObject, SubreportObject)
                        ' Each subreport is opened by its own name and formatted by a recursive
                        ' call. That call builds and disposes its own Font and follows whatever
                        ' nesting the report contains.
                        Dim rptDoc As ReportDocument = subObj.OpenSubreport(subObj.SubreportName)
                        FormatImeLatinica(rptDoc)
                End Select
            Next
        Next
        FormFont.Dispose()

    End Sub

#End Region
#Region "FormatProred"

    ''' <summary>
    ''' The section named Prored is un-suppressed, so that it shows, only when sProred is "D";
    ''' otherwise the loop changes nothing. The search stops at the first section with that name,
    ''' and a report without one is left as it is.
    ''' </summary>
    Private Sub FormatProred()

        Dim rptSections As Sections = oRpt.ReportDefinition.Sections
        Dim rptSection As Section
        For Each rptSection In rptSections
            If sProred = "D" Then
                If rptSection.Name = "Prored" Then
                    rptSection.SectionFormat.EnableSuppress = False
                    Exit For
                End If
            End If
        Next

    End Sub

#End Region
#Region "PrikUser"


    ''' <summary>
    ''' Rewrites the page-number formula of oRpt and moves its fields. When sImeRep contains crfak,
    ''' the report is always formatted. Otherwise, a name containing any of the other listed
    ''' patterns ends the method, and every other report name goes on to be formatted.
    ''' </summary>
    Private Sub PrikUser(ByVal KojRep As ReportDocument)
        Dim ImeRepLow$ = sImeRep.ToLower
        If Not ImeRepLow Like "*crfak*" Then
            If ImeRepLow Like "*crnar*" Then
                Exit Sub
            End If
            If ImeRepLow Like "*crkal*" Then
                Exit Sub
            End If
            If ImeRepLow Like "*crpli*" Then
                Exit Sub
            End If
            If ImeRepLow Like "*crplt*" Then
                Exit Sub
            End If
            If ImeRepLow Like "*crdevfak*" Then
                Exit Sub
            End If
            If ImeRepLow Like "*crdevkal*" Then
                Exit Sub
            End If
            If ImeRepLow Like "*crpli*" Then
                Exit Sub
            End If
            If ImeRepLow Like "*crplt*" Then
                Exit Sub
            End If
            If ImeRepLow Like "*crisp*" Then
                Exit Sub
            End If
            If ImeRepLow Like "*crpriem*" Then
                Exit Sub
            End If
        End If
            Dim rptSections As Sections = oRpt.ReportDefinition.Sections
            Dim rptSection As Section
            For Each rptSection In rptSections
                ' Only the section named Section2 is searched; fields in other sections are not
                ' moved.
                If rptSection.Name = "Section2" Then
                    Dim rptObjects As ReportObjects = rptSection.ReportObjects
                    Dim rptObject As ReportObject
                    For Each rptObject In rptObjects

                        Select Case rptObject.Kind
                            Case ReportObjectKind.FieldObject
                                Dim fieldObj As FieldObject
                                fieldObj = DirectCast(rptObject, FieldObject)

                                ' The first field whose formula name contains brstr triggers a
                                ' rewrite of the BrStr formula itself, which is looked up by that
                                ' exact name in oRpt's formula collection.
                                If fieldObj.DataSource.FormulaName.ToLower Like "*brstr*" Then
                                    Dim cFields As FormulaFieldDefinitions
                                    Dim cFielddef As FormulaFieldDefinition
                                    cFields = oRpt.DataDefinition.FormulaFields
                                    'find the field we want to modify
                                    cFielddef = cFields("BrStr")
                                    cFielddef.Text = cFielddef.Text + ""
                                    ' The new formula replaces Page and of in the PageNofM text,
                                    ' adds a carriage return and appends the user name as a quoted
                                    ' literal. Single quotes in the name are doubled so the
                                    ' literal stays valid; for example, A'B becomes 'A''B'. Drzava
                                    ' "KS" picks the Faqe/nga wording, and any other value picks
                                    ' Strana/od.
                                    If TekParam.Drzava = "KS" Then
                                        cFielddef.Text = "Replace(Replace(PageNofM,'" + "Page" + "' ,'" + "Faqe" + "'),'" + "of" _
                                        + "', '" + "nga" + "')+Chr(13)+'" + Replace(ImeNaUserot, "'", "''") + "'"
                                    Else
                                        cFielddef.Text = "Replace(Replace(PageNofM,'" + "Page" + "' ,'" + "Strana" + "'),'" + "of" _
                                        + "', '" + "od" + "')+Chr(13)+'" + Replace(ImeNaUserot, "'", "''") + "'"
                                    End If
                                    ' The page-number field is moved to 9300 and the method
                                    ' returns at once. A strdat field that comes after it in the
                                    ' collection is therefore not moved, while one that comes
                                    ' before it was already moved to 9300 by the check below.
                                    fieldObj.Left = 9300
                                    Exit Sub
                                End If
                                If fieldObj.DataSource.FormulaName.ToLower Like "*strdat*" Then
                                    fieldObj.Left = 9300
                                End If
                        End Select
                    Next

                End If

            Next

    End Sub
#End Region

End Class
