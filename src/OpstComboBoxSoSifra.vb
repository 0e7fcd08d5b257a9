' Wraps a combo box whose items are OpstSifrovnik records, each with a code (Sifra) and a name
' (Ime). The Dodaj overloads build each record with the code type and length given to the
' constructor. The OdberiZapis methods search by code or by name and can select the match.
' Selecting raises SelectedIndexChanged, which stores the record in SelektiranZapis, and the
' getters and validation read it from there.
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel

Public MustInherit Class OpstComboBoxSoSifra
    Inherits OpstComboBox

    ''' <summary>
    ''' A code equal to this single space is searched for as it is, skipping the leading-zero
    ''' formatting in CistoOdberiZapis.
    ''' </summary>
    Protected Const KodPrazenZapis As String = " "

    Private bNasTipSifr As OpstSifrovnik.KakovSifrovnikString
    Private bDolzSifra As Integer

    ''' <summary>
    ''' The last selected record, kept in step with SelectedItem by the SelectedIndexChanged
    ''' handler; Nothing means no choice yet.
    ''' </summary>
    Protected SelektiranZapis As OpstSifrovnik = Nothing

    Public Sub New(ByVal KojKomboStil As ComboBoxStyle, ByVal DaliSortiran As Boolean _
                  , ByVal NasTip As OpstSifrovnik.KakovSifrovnikString _
                  , ByVal wPagackiPriVlez As Boolean, ByVal wDolzSifra As Integer)
        MyBase.New(KojKomboStil, DaliSortiran, wPagackiPriVlez)
        bNasTipSifr = NasTip
        bDolzSifra = wDolzSifra
    End Sub

    Public Sub Dodaj(ByVal Sifra As String, ByVal Ime As String)
        Me.Items.Add(New OpstSifrovnik(Sifra, Ime, bNasTipSifr, bDolzSifra))
    End Sub

    Public Sub Dodaj(ByVal Sifra As Integer, ByVal Ime As String)
        Me.Items.Add(New OpstSifrovnik(Sifra.ToString(), Ime, bNasTipSifr, bDolzSifra))
    End Sub

    Public Sub Dodaj(ByVal EdenZapis As OpstSifrovnik)
        Me.Items.Add(EdenZapis)
    End Sub

    ''' <summary>
    ''' Clears only the remembered record, while SelectedItem and Text stay as they are, so the next
    ''' validation falls back to the first item.
    ''' </summary>
    Public Sub ResetirajSelektiranZapis()
        Me.SelektiranZapis = Nothing
    End Sub

    Public Sub BrisiCelaLista()
        Me.SelektiranZapis = Nothing
        Me.Items.Clear()
        Me.Text = ""
    End Sub

    ''' <summary>
    ''' Hooks for subclasses: when VodeckiNuli returns True, the searched code is passed through
    ''' LorriBex.SrediSifra with the width from SirinaSifra; the base versions leave codes
    ''' unchanged.
    ''' </summary>
    Protected Overridable Function VodeckiNuli(ByVal Sifrata As String) As Boolean
        Return False
    End Function

    Protected Overridable Function SirinaSifra() As Integer
        Return 1
    End Function

    Public Function OdberiZapis(ByVal Sifra As Integer, ByRef DelOdSifra As Boolean) As Boolean
        Return Me.OdberiZapis(Sifra.ToString(), DelOdSifra)
    End Function

    Public Function OdberiZapis(ByVal Sifra As String, ByRef DelOdSifra As Boolean) As Boolean
        Return CistoOdberiZapis(Sifra, True, DelOdSifra)
    End Function

    ''' <summary>
    ''' Two passes: an exact code match first, then the first code that starts with the search text,
    ''' with DelOdSifra telling which pass matched. With items 123 then 12, searching 12 finds 12
    ''' exactly (DelOdSifra False), while searching 1 falls to the prefix pass and returns 123
    ''' (DelOdSifra True). On no match it returns False and leaves DelOdSifra unchanged.
    ''' </summary>
    Private Function CistoOdberiZapis(ByVal Sifrata As String, ByVal DaliDaSeSelektira As Boolean _
                          , ByRef DelOdSifra As Boolean) As Boolean
        Dim Ee As OpstSifrovnik
        Dim SrediSifra As String

        If Sifrata = KodPrazenZapis Then
            SrediSifra = Sifrata
        ElseIf Me.VodeckiNuli(Sifrata) Then
            SrediSifra = LorriBex.SrediSifra(Sifrata, Me.SirinaSifra())
        Else
            SrediSifra = Sifrata
        End If

        ' Every item must be an OpstSifrovnik because the loop casts each one.
        For Each Ee In Me.Items
            If Ee.Sifra = SrediSifra Then
                If DaliDaSeSelektira Then
                    Me.SelectedItem = Ee
                End If
                DelOdSifra = False
                Return True
            End If
        Next

        For Each Ee In Me.Items
            If Ee.Sifra.StartsWith(SrediSifra) Then
                If DaliDaSeSelektira Then
                    Me.SelectedItem = Ee
                End If
                DelOdSifra = True
                Return True
            End If
        Next

        ' if it gets here it means - record not found with this Sifra
        Return False
    End Function

    Public Function OdberiZapisPoIme(ByVal Ime As String) As Boolean
        Return CistoOdberiZapisPoIme(Ime, True)
    End Function

    Private Function CistoOdberiZapisPoIme(ByVal Ime As String, ByVal DaliDaSeSelektira As Boolean) As Boolean
        Dim Ee As OpstSifrovnik
        Dim PocetokIme As String

        ' Case-insensitive prefix match on the name; the first item in list order wins, and an
        ' empty name matches the first item.
        PocetokIme = Ime.ToUpper
        For Each Ee In Me.Items
            If Ee.Ime.ToUpper.StartsWith(PocetokIme) Then
                If DaliDaSeSelektira Then
                    Me.SelectedItem = Ee
                End If
                Return True
            End If
        Next
        ' if code gets here it means - record not found with Ime
        Return False
    End Function

    Public Function OdberiZapisPoDelOdIme(ByVal Ime As String) As Boolean
        Return CistoOdberiZapisPoDelIme(Ime, True)
    End Function

    Private Function CistoOdberiZapisPoDelIme(ByVal Ime As String, ByVal DaliDaSeSelektira As Boolean) As Boolean
        Dim Ee As OpstSifrovnik
        Dim DelOdIme As String
        DelOdIme = Ime.ToUpper
        For Each Ee In Me.Items
            ' InStr returns a 1-based position or 0, so the text occurring anywhere in the name,
            ' ignoring case, counts as a match.
            If InStr(Ee.Ime.ToUpper, DelOdIme) Then
                If DaliDaSeSelektira Then
                    Me.SelectedItem = Ee
                End If
                Return True
            End If
        Next
        ' if code gets here it means - record not found with DelOdIme
        Return False
    End Function

    ''' <summary>
    ''' On leaving the control, an unselected non-empty list falls back to its first item, and the
    ''' text is rewritten from the chosen record; an empty list just clears the text.
    ''' </summary>
    Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
        If Me.SelektiranZapis Is Nothing Then
            If Me.Items.Count = 0 Then
                Me.SelektiranZapis = Nothing
                Me.Text = ""
                Exit Sub
            Else
                Me.SelektiranZapis = Me.Items(0)
            End If
        End If
        Me.Text = Me.SelektiranZapis.ToString()
    End Sub

    Private Sub OpstSifComboBox_SelectedIndexChanged(ByVal sender As Object, _
               ByVal e As System.EventArgs) Handles Me.SelectedIndexChanged
        Me.SelektiranZapis = Me.SelectedItem
    End Sub

    Public Function SelektiranaSifra() As String
        ' Both getters return an empty string while no record is selected.
        If Me.SelektiranZapis Is Nothing Then
            Return ""
        Else
            Return Me.SelektiranZapis.Sifra
        End If
    End Function

    Public Function SelektiranoIme() As String
        If Me.SelektiranZapis Is Nothing Then
            Return ""
        Else
            Return Me.SelektiranZapis.Ime
        End If
    End Function

End Class
