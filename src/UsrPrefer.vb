' Saves and restores the state of a form's named input controls in an XML file under PatekaExe's
' Data folder, one file per KojaPodg key. NajdiKontr walks the form's container tree to collect
' the controls. WriteUserPref then writes one Kontrola element per control, keyed by the control's
' Name and holding a text encoding of its value. GetUserPref reads the file back through
' CitajPrefOdXml into name/value pairs and applies each pair to the control with the same name.
' DefPostavi reads the same pairs but uses only the names, to decide which controls to reset to
' blank defaults.
Imports System.IO
Imports System.Xml

Public Class UsrPrefer
    ''' <summary>
    ''' One saved entry: the control's Name as stored in the ImePole attribute, and the element's
    ''' decoded text content.
    ''' </summary>
    Private Structure SitePrefPolinja
        Public ImePole As String
        Public VrednPole As String
    End Structure

    ''' <summary>
    ''' Writes the state of every control that NajdiKontr finds on VoForma to Data\KojaPodg.xml.
    ''' Returns True only after the root element is closed and the writer is flushed and closed. If
    ''' no controls are found it returns False without touching the disk. On any exception it shows
    ''' the message and returns the default False.
    ''' </summary>
    Public Shared Function WriteUserPref(ByVal VoForma As Form, ByVal KojaPodg As String) As Boolean
        Dim kontrol As Control()
        Dim Niza As SitePrefPolinja()
        Dim Uspesno As Boolean = False
        Dim i, iUB As Integer
        Dim Kontrola As Control
        Dim vNovoPre As String
        Dim fs As FileStream
        Dim sw As StreamWriter

        Try
            Call NajdiKontr(VoForma, kontrol)

            ' NajdiKontr trims its result to the number of controls found, so a form with none
            ' gives a zero-length array whose UBound is -1.
            If IsNothing(kontrol) OrElse UBound(kontrol) < 0 Then
                WriteUserPref = False : Exit Function
            End If

            ' The path is built by plain concatenation, so PatekaExe must already end with a path
            ' separator.
            If Not System.IO.Directory.Exists(PatekaExe & "Data") Then
                System.IO.Directory.CreateDirectory(PatekaExe & "Data")
            End If

            vNovoPre = PatekaExe & "Data\" & KojaPodg & ".xml"
            ' FileMode.Create truncates an existing file, so each save replaces the previous set
            ' completely instead of merging with it.
            fs = New FileStream(vNovoPre, FileMode.Create)
            sw = New StreamWriter(fs)

            iUB = UBound(kontrol)
            ' Each control becomes one line such as <Kontrola ImePole="name">value</Kontrola>.
            ' Both tags are written even when no value branch matches, so CitajPrefOdXml can read
            ' every entry with ReadElementString.
            sw.WriteLine("<?xml version=""1.0"" encoding=""utf-8""?>")
            sw.WriteLine("<Podg>")
            For i = 0 To iUB
                Kontrola = kontrol(i)
                sw.Write("    <Kontrola")
                sw.Write(" ImePole=""" & kontrol(i).Name & """")

                sw.Write(">")
                ' Only the first matching type branch writes a value. These encodings are the ones
                ' GetUserPref decodes, so a change on one side must be mirrored on the other.
                If TypeOf (Kontrola) Is DatumTextBox Then
                    With CType(Kontrola, DatumTextBox)
                        ' Written as two-digit day, month and year separated by dots; ObjVoDate
                        ' must accept this form when the value is loaded back.
                        sw.Write(Format(.Value, "dd.MM.yy"))
                    End With

                ElseIf TypeOf (Kontrola) Is OpstCheckBox Then
                    With CType(Kontrola, OpstCheckBox)
                        ' Boolean state is stored as "D" for checked and "N" otherwise; on load
                        ' only "D" counts as checked.
                        If .Checked Then sw.Write("D") Else sw.Write("N")
                    End With

                ElseIf TypeOf (Kontrola) Is OpstRadioButton Then
                    With CType(Kontrola, OpstRadioButton)
                        If .Checked Then sw.Write("D") Else sw.Write("N")
                    End With
                ElseIf TypeOf (Kontrola) Is OpstTextBox Then
                    With CType(Kontrola, OpstTextBox)
                        ' Escape turns &, <, >, quotes and apostrophes into entities so free text
                        ' cannot break the element; the reader decodes them back.
                        sw.Write(System.Security.SecurityElement.Escape(.Text))
                    End With
                ElseIf TypeOf (Kontrola) Is StrTextBox Then
                    With CType(Kontrola, StrTextBox)
                        sw.Write(System.Security.SecurityElement.Escape(.Text))
                    End With
                ElseIf TypeOf (Kontrola) Is NumTextBox Then
                    With CType(Kontrola, NumTextBox)
                        sw.Write(System.Security.SecurityElement.Escape(.Text))
                    End With
                ElseIf TypeOf (Kontrola) Is BridanoSifra Then
                    With CType(Kontrola, BridanoSifra)
                        sw.Write(System.Security.SecurityElement.Escape(.Text))
                    End With
                ElseIf TypeOf (Kontrola) Is System.Windows.Forms.GroupBox Then
                    ' For a named group box only its visibility is stored, again as D or N.
                    If Kontrola.Visible Then
                        sw.Write("D")
                    Else
                        sw.Write("N")
                    End If
                ElseIf TypeOf Kontrola Is OpstListBox Then
                    With CType(Kontrola, OpstListBox)
                        ' Stores TopIndex, the first visible item, not the selection; GetUserPref
                        ' both scrolls to and selects that index.
                        sw.Write(.TopIndex.ToString)
                    End With
                ElseIf TypeOf Kontrola Is OpstChkListBox Then
                    With CType(Kontrola, OpstChkListBox)
                        ' The string from DajCekiraniPoNovo is written unescaped; GetUserPref
                        ' splits it on commas and passes the pieces to CekirajOdLista.
                        sw.Write(.DajCekiraniPoNovo())
                    End With
                End If
                sw.WriteLine("</Kontrola>")
            Next

            sw.WriteLine("</Podg>")
            sw.Flush()
            ' Closing the StreamWriter also closes the FileStream beneath it.
            sw.Close()
            WriteUserPref = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Exit Function
    End Function

    ''' <summary>
    ''' Applies the saved values from Data\KojaPodg.xml to VoForma's controls, matching them by
    ''' name. Returns False when the file is missing, empty or unreadable, or when the form has no
    ''' collectable controls. Otherwise it returns True, even if no name matched. Controls with no
    ''' entry in the file keep their current values.
    ''' </summary>
    Public Shared Function GetUserPref(ByVal VoForma As Form, ByVal KojaPodg As String) As Boolean
        Dim VovrednostXML As SitePrefPolinja()
        Dim kontrol As Control()
        Dim Uspesno As Boolean = False
        Dim i, j, iUB As Integer
        Dim Kontrola As Control
        Dim ImePolinja As String
        Dim VoKontr As DatumTextBox
        Dim VoKontrCB As OpstCheckBox
        Dim VoKontrRB As OpstRadioButton
        Dim VoTextBox As OpstTextBox
        Dim VoStrTextBox As StrTextBox
        Dim VoNumTextBox As NumTextBox
        Dim VoSifraTextBox As BridanoSifra
        Dim VoGroupBox As GroupBox
        Dim TekonDac As Integer
        Dim Razdeli() As String
        Dim VKLB As OpstListBox
        Dim VKCL As OpstChkListBox
        Dim VChecki As String

        Try
            Call CitajPrefOdXml(KojaPodg, VovrednostXML)
            ' The file is checked before the form is walked, so a missing file costs no traversal.
            If IsNothing(VovrednostXML) OrElse UBound(VovrednostXML) < 0 Then GetUserPref = False : Exit Function

            Call NajdiKontr(VoForma, kontrol)

            If IsNothing(kontrol) OrElse UBound(kontrol) < 0 Then GetUserPref = False : Exit Function

            iUB = UBound(kontrol)
            Dim iXml As Integer = UBound(VovrednostXML)

            For i = 0 To iUB
                ImePolinja = kontrol(i).Name
                Kontrola = kontrol(i)
                ' NajdiKontr already skips empty names; Trim additionally skips names made only of
                ' spaces.
                If ImePolinja.Trim = "" Then Continue For
                ' A linear search over the saved entries for each control, where the first entry
                ' with an equal name wins. Two controls that share a Name in different containers
                ' both receive that first entry.
                For j = 0 To iXml
                    Dim pomoc As Integer = j
                    ' Every branch ends with Exit For, so at most one entry is applied per
                    ' control. A name match on a type with no branch just stops the search.
                    If ImePolinja = VovrednostXML(pomoc).ImePole Then
                        If TypeOf Kontrola Is DatumTextBox Then
                            VoKontr = CType(Kontrola, DatumTextBox)
                            VoKontr.Value = ObjVoDate(VovrednostXML(pomoc).VrednPole)
                            Exit For
                        ElseIf TypeOf Kontrola Is OpstCheckBox Then
                            VoKontrCB = CType(Kontrola, OpstCheckBox)
                            If ObjVoStr(VovrednostXML(pomoc).VrednPole) = "D" Then
                                VoKontrCB.Checked = True
                                Exit For
                            Else
                                VoKontrCB.Checked = False
                                Exit For
                            End If
                        ElseIf TypeOf Kontrola Is OpstRadioButton Then
                            VoKontrRB = CType(Kontrola, OpstRadioButton)
                            If ObjVoStr(VovrednostXML(pomoc).VrednPole) = "D" Then
                                VoKontrRB.Checked = True
                                Exit For
                            Else
                                VoKontrRB.Checked = False
                                Exit For
                            End If
                        ElseIf TypeOf Kontrola Is OpstTextBox Then
                            VoTextBox = CType(Kontrola, OpstTextBox)
                            VoTextBox.Text = ObjVoStr(VovrednostXML(pomoc).VrednPole)
                            Exit For
                        ElseIf TypeOf Kontrola Is StrTextBox Then
                            VoStrTextBox = CType(Kontrola, StrTextBox)
                            VoStrTextBox.Text = ObjVoStr(VovrednostXML(pomoc).VrednPole)
                            Exit For
                        ElseIf TypeOf Kontrola Is NumTextBox Then
                            VoNumTextBox = CType(Kontrola, NumTextBox)
                            VoNumTextBox.Text = ObjVoStr(VovrednostXML(pomoc).VrednPole)
                            Exit For
                        ElseIf TypeOf Kontrola Is BridanoSifra Then
                            VoSifraTextBox = CType(Kontrola, BridanoSifra)
                            VoSifraTextBox.Text = ObjVoStr(VovrednostXML(pomoc).VrednPole)
                            Exit For
                        ElseIf TypeOf Kontrola Is GroupBox Then
                            If ObjVoStr(VovrednostXML(pomoc).VrednPole) = "D" Then
                                Kontrola.Visible = True
                                Exit For
                            Else
                                Kontrola.Visible = False
                                Exit For
                            End If
                        ElseIf TypeOf Kontrola Is OpstListBox Then
                            VKLB = CType(Kontrola, OpstListBox)
                            TekonDac = ObjVoInt(VovrednostXML(pomoc).VrednPole)
                            ' The saved index may come from a list that had more items. For
                            ' example, a saved 7 with only 5 items now present changes nothing.
                            If TekonDac < VKLB.Items.Count Then
                                VKLB.TopIndex = TekonDac
                                VKLB.SetSelected(TekonDac, True)
                            End If
                            Exit For
                        ElseIf TypeOf Kontrola Is OpstChkListBox Then
                            VKCL = CType(Kontrola, OpstChkListBox)
                            VChecki = VovrednostXML(pomoc).VrednPole
                            ' A blank value means nothing was checked when saved; CekirajOdLista
                            ' is then not called and the current checks stay as they are.
                            If VChecki.Trim <> "" Then
                                Razdeli = Split(VChecki, ",")
                                VKCL.CekirajOdLista(Razdeli)
                            End If
                            Exit For
                        Else
                            Exit For
                        End If
                    End If
                Next
            Next
            GetUserPref = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Exit Function
    End Function

    ''' <summary>
    ''' Starts with 101 slots (0 to 100) and lets GeneralnoNajdiKontr grow the array and count
    ''' entries in Najdeni. The final ReDim Preserve trims the array to exactly the found count.
    ''' When nothing is found, Najdeni stays -1 and the result is a zero-length array.
    ''' </summary>
    Private Shared Sub NajdiKontr(ByVal VoForma As Form, ByRef kontr() As Control)
        Dim iUB As Integer = 100
        Dim Najdeni As Integer = -1
        ReDim kontr(iUB)
        GeneralnoNajdiKontr(VoForma, kontr, iUB, Najdeni)
        ReDim Preserve kontr(Najdeni)
    End Sub

    ''' <summary>
    ''' Depth-first walk in the order of each Controls collection. Matching is on the exact runtime
    ''' type name, so only the four listed container names and GroupBox are descended into. Any
    ''' other named control, even one with children, is recorded as a single entry. iUB and Najdeni
    ''' are ByRef, so capacity and count are shared across all recursion levels.
    ''' </summary>
    Private Shared Sub GeneralnoNajdiKontr(ByVal MojContainer As Control, ByRef kontr() As Control, ByRef iUB As Integer, ByRef Najdeni As Integer)
        Dim MyChildControl As Control
        For Each MyChildControl In MojContainer.Controls
            Select Case MyChildControl.GetType.Name
                Case "OpstMaskTabPage", "OpstEdenTabPage", "TabControl", "Panel"
                    GeneralnoNajdiKontr(MyChildControl, kontr, iUB, Najdeni)

                Case "GroupBox"
                    'Moze da ima bez Name na GroupBox-ot
                    If MyChildControl.Name = "" Then
                        ' An unnamed group box cannot be matched by name later, so only its
                        ' children are collected.
                        GeneralnoNajdiKontr(MyChildControl, kontr, iUB, Najdeni)
                    Else
                        Najdeni += 1
                        ' When the 102nd control arrives (Najdeni 101 > iUB 100), capacity grows
                        ' to 200 and the earlier entries are kept.
                        If Najdeni > iUB Then iUB += 100 : ReDim Preserve kontr(iUB)
                        kontr(Najdeni) = MyChildControl
                        ' A named group box is recorded before its children, so its visibility is
                        ' saved along with their values.
                        GeneralnoNajdiKontr(MyChildControl, kontr, iUB, Najdeni)
                    End If

                    'Kaj Labela ne trgas nisto, toa e samo deklaracija
                Case "Label"

                Case Else
                    ' A control without a Name could never be matched on load, so it is not
                    ' recorded.
                    If MyChildControl.Name = "" Then Continue For
                    Najdeni += 1
                    If Najdeni > iUB Then iUB += 100 : ReDim Preserve kontr(iUB)
                    kontr(Najdeni) = MyChildControl
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Parses Data\KojaPodg.xml into KoiPolinja and returns True only when parsing finished. It
    ''' returns False when the file is missing, or after showing the message of any exception.
    ''' Finally closes the reader on every exit, including the early Exit Function.
    ''' </summary>
    Private Shared Function CitajPrefOdXml(ByVal KojaPodg As String, ByRef KoiPolinja() As SitePrefPolinja) As Boolean
        Dim Uspesno As Boolean = False
        Dim DefPateka As String
        Dim fileReader As Xml.XmlTextReader
        Dim iPolinja As Integer
        Dim iStack As Integer

        Try
            DefPateka = PatekaExe & "Data\" & KojaPodg & ".xml"
            fileReader = New Xml.XmlTextReader(DefPateka)
            ' When the file does not exist, KoiPolinja is left untouched, so callers see Nothing
            ' and treat it as no saved state.
            If Not File.Exists(DefPateka) Then CitajPrefOdXml = False : Exit Function

            iPolinja = -1
            iStack = 100
            ReDim KoiPolinja(iStack)

            ' Clearing the resolver stops the reader from fetching external resources such as a
            ' DTD.
            fileReader.XmlResolver = Nothing
            ' With whitespace nodes dropped, the Read after MoveToContent lands directly on the
            ' first child of the Podg root.
            fileReader.WhitespaceHandling = WhitespaceHandling.None
            fileReader.MoveToContent()
            fileReader.Read()

            ' ReadElementString returns the decoded text and moves past the end tag to the next
            ' node. The loop therefore runs until the closing Podg tag or any element with another
            ' name.
            While fileReader.Name = "Kontrola"
                iPolinja += 1
                If iPolinja > iStack Then
                    iStack += 100
                    ReDim Preserve KoiPolinja(iStack)
                End If
                With KoiPolinja(iPolinja)
                    .ImePole = fileReader.GetAttribute("ImePole")
                    .VrednPole = fileReader.ReadElementString("Kontrola")
                End With
            End While

            fileReader.Close()
            ' Trims the array to the entries actually read. With none, iPolinja is -1 and the
            ' result is a zero-length array, which callers treat the same as a missing file.
            ReDim Preserve KoiPolinja(iPolinja)

            Uspesno = True

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Not IsNothing(fileReader) Then fileReader.Close()
        End Try

        Return Uspesno
    End Function

    ''' <summary>
    ''' Resets the controls of VoForma whose names appear in the saved file: dates to today, check
    ''' and radio boxes to unchecked, and text boxes to empty. Group boxes, list boxes and other
    ''' types are matched but left unchanged. When no saved entries exist, nothing on the form
    ''' changes.
    ''' </summary>
    Public Shared Sub DefPostavi(ByVal VoForma As PodgOpst, ByVal KojaPodg As String)
        Dim kontrol As Control()
        Dim c As Control
        Dim i, iUB, J, iUBK As Integer
        Dim Kontrola As Control
        Dim ImePolinja As String
        Dim VoKontr As DatumTextBox
        Dim VoKontrCB As OpstCheckBox
        Dim VoKontrRB As OpstRadioButton
        Dim VoTextBox As OpstTextBox
        Dim VoStrTextBox As StrTextBox
        Dim VoNumTextBox As NumTextBox
        Dim VoSifraTextBox As BridanoSifra

        Dim VovrednostXML As SitePrefPolinja()
        Call CitajPrefOdXml(KojaPodg, VovrednostXML)
        If Not IsNothing(VovrednostXML) AndAlso UBound(VovrednostXML) >= 0 Then


            Call NajdiKontr(VoForma, kontrol)
            If Not IsNothing(kontrol) AndAlso UBound(kontrol) >= 0 Then
                iUBK = UBound(kontrol)
                iUB = UBound(VovrednostXML)
                For J = 0 To iUBK
                    c = kontrol(J)
                    ImePolinja = c.Name
                    Kontrola = c
                    If ImePolinja.Trim = "" Then Continue For
                    For i = 0 To iUB
                        If ImePolinja = VovrednostXML(i).ImePole Then
                            If TypeOf Kontrola Is DatumTextBox Then
                                VoKontr = CType(Kontrola, DatumTextBox)
                                VoKontr.Value = Date.Today
                                Exit For
                            ElseIf TypeOf Kontrola Is OpstCheckBox Then
                                VoKontrCB = CType(Kontrola, OpstCheckBox)
                                VoKontrCB.Checked = False
                                Exit For
                            ElseIf TypeOf Kontrola Is OpstRadioButton Then
                                VoKontrRB = CType(Kontrola, OpstRadioButton)
                                VoKontrRB.Checked = False
                                Exit For
                            ElseIf TypeOf Kontrola Is OpstTextBox Then
                                VoTextBox = CType(Kontrola, OpstTextBox)
                                VoTextBox.Text = ""
                                Exit For
                            ElseIf TypeOf Kontrola Is StrTextBox Then
                                VoStrTextBox = CType(Kontrola, StrTextBox)
                                VoStrTextBox.Text = ""
                                Exit For
                            ElseIf TypeOf Kontrola Is NumTextBox Then
                                VoNumTextBox = CType(Kontrola, NumTextBox)
                                VoNumTextBox.Text = ""
                                Exit For
                            ElseIf TypeOf Kontrola Is BridanoSifra Then
                                VoSifraTextBox = CType(Kontrola, BridanoSifra)
                                VoSifraTextBox.Text = ""
                                Exit For
                            Else
                                Exit For
                            End If
                        End If
                    Next
                Next
            End If
        End If
    End Sub
End Class
