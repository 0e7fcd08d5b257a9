''' <summary>
''' Looks up one field's display settings in a separate language-specific XML file, reading the file
''' afresh on every call and stopping at the first element whose Kod attribute matches. It fills an
''' IzvIfc.PolinjaReport passed by reference and reports through GoIma whether a match was found;
''' for the MK language no file is read.
''' </summary>
Public Class IzvIfcKom

    Private KolkuPolinja As Integer ' kolku ima polinja
    Public Sub New()
        ' default cons

    End Sub
    Public Function NajdiPoleReportIma(ByVal BarajKodPole As String, ByRef PoleReport As IzvIfc.PolinjaReport) As Boolean
        ' prebarajaj vo XML samo za konkretno ova polje
        Dim aReader As System.Xml.XmlTextReader
        Dim sDrg1, sDrg2, sFont, sKod, sTekst As String

        ' For "MK" the function returns False at once and leaves PoleReport unchanged, including
        ' its GoIma.
        If Zemi.JazikIzv = "MK" Then
            Return False
        End If

        aReader = New System.Xml.XmlTextReader(modPrv.PatekaKonfig & "IzvKom" & Zemi.JazikIzv & ".xml")
        aReader.XmlResolver = Nothing

        ' Clearing GoIma first makes the result reflect only this search; the other fields keep
        ' the caller's values unless a match overwrites them.
        PoleReport.GoIma = False

        Do While aReader.Read()

            If aReader.NodeType = Xml.XmlNodeType.Element Then
                If aReader.HasAttributes Then
                    If aReader.MoveToAttribute("Kod") Then
                        sKod = aReader.Value
                        ' Unlike IzvIfc, this comparison is case-sensitive, so "II01" does not
                        ' match "ii01".
                        If sKod = BarajKodPole Then
                            With PoleReport
                                .GoIma = True
                                If aReader.MoveToAttribute("Tekst") Then
                                    sTekst = aReader.Value
                                    .Tekst = sTekst
                                End If
                                If aReader.MoveToAttribute("Font") Then
                                    sFont = aReader.Value
                                    .Font = sFont
                                End If
                                If aReader.MoveToAttribute("Drg1") Then
                                    sDrg1 = aReader.Value
                                    .Drg1 = sDrg1
                                End If
                                If aReader.MoveToAttribute("Drg2") Then
                                    sDrg2 = aReader.Value
                                    .Drg2 = sDrg2
                                End If
                            End With
                            ' Stops at the first match, so later elements with the same Kod are
                            ' never read.
                            Exit Do
                        End If
                    End If
                End If
                aReader.MoveToElement()
            End If
        Loop

        aReader.Close()
        Return PoleReport.GoIma
    End Function
End Class
