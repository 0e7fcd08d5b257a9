''' <summary>
''' Shows the shared input form IzborOpst to ask the user for one to four values, and hands the
''' values back through ByRef arguments. Every method follows the same order: build the form with a
''' field count and layout options, look up the title, prompts and both button captions from the
''' resource object given by ResNasi.ResPrasDaj, copy the caller's current values into the form's
''' Izbor properties, call ShowDialog, then read the values back. Only DialogResult.Yes counts as
''' acceptance and returns True; any other result resets the outputs and returns False. The types of
''' the caller's ByRef variables decide which overload runs.
''' </summary>
Public Class Izbor

  ''' <summary>
  ''' Asks for a whole number and a free-text value. The Integer is shown through ToString and read
  ''' back with Konv.TxtVoInt, while the text goes both ways unconverted. On Yes both ByRef
  ''' arguments take the edited values. On any other result Kolku1 becomes 0 and NekojTekst an empty
  ''' string, so callers should test the return value, because 0 and an empty string can also be
  ''' real answers.
  ''' </summary>
  Public Shared Function Opcii(ByVal KodNasl As String, ByVal Kod1 As String, _
                          ByRef Kolku1 As Integer, _
                          ByVal Kod2 As String, ByRef NekojTekst As String) As Boolean
        ' Using disposes the form when the method leaves, including through the Return statements
        ' inside the block, so every form property must be read before each Return.
        Using izbo As New IzborOpst(DaNe.Da, 2)
        Dim slY As String
        Dim slN As String
        Dim Naslov As String
        Dim Poraka1 As String
        Dim Poraka2 As String

        ' KodNasl, Kod1 and Kod2 are resource keys, not display text; each one goes through
        ' GetStrRob on this object, and the two button captions come from fixed keys in every
        ' overload.
        Dim Res As ResN = ResNasi.ResPrasDaj
        ' bVikajEsc is fixed at True here and in every other overload, so the MozeEsc assignment
        ' below does not run and the form keeps its own MozeEsc setting.
        Dim bVikajEsc As Boolean = True

        Naslov = Res.GetStrRob(KodNasl)
        Poraka1 = Res.GetStrRob(Kod1)
        Poraka2 = Res.GetStrRob(Kod2)

        slY = Res.GetStrRob("KopceVORED")
        slN = Res.GetStrRob("KopceNE")

        With izbo
        .Poraka = Poraka1
        .Poraka2 = Poraka2
        .Naslov = Naslov
        .DA = slY
        .NE = slN
            If Not bVikajEsc Then .MozeEsc = False
        ' The current value is put into the box as text, so the user edits it instead of starting
        ' from a blank box.
        .Izbor1 = Kolku1.ToString
        .Izbor2 = NekojTekst
        ' Only this overload changes the font of the second box, the one holding free text,
        ' setting it to LorriBex.fontTek at size 10.
        .txtIzbor2.Font = New Font(LorriBex.fontTek, 10)
        End With

        Dim Odg As DialogResult

        ' ShowDialog blocks until the form closes, and its result alone decides whether the edited
        ' values are written back.
        Odg = izbo.ShowDialog()
        ' The font created above is disposed only after the form has closed and nothing draws with
        ' it any more; the form is still read below, but only for its text.
        izbo.txtIzbor2.Font.Dispose()
        Res = Nothing
        ' Yes is the only accepting result; No, Cancel and closing the window all take the Else
        ' branch.
        If Odg = DialogResult.Yes Then
            With izbo
        Kolku1 = Konv.TxtVoInt(.Izbor1)
        NekojTekst = .Izbor2
            End With
        Return True
        Else
        ' The outputs are cleared instead of being left at the caller's inputs, so a declined
        ' dialog overwrites what the caller passed in.
        Kolku1 = 0
        NekojTekst = ""
        Return False
        End If
        End Using

  End Function

  ''' <summary>
  ''' Same flow as the Integer-and-text overload, except that both fields are whole numbers, each
  ''' read back with Konv.TxtVoInt, and no font is changed. A call with two Integer variables
  ''' resolves here, and declining sets both to 0.
  ''' </summary>
  Public Shared Function Opcii(ByVal KodNasl As String, ByVal Kod1 As String, _
                      ByRef Kolku1 As Integer, _
                      ByVal Kod2 As String, ByRef Kolku2 As Integer) As Boolean
        Using izbo As New IzborOpst(DaNe.Da, 2)
        Dim slY As String
        Dim slN As String
        Dim Naslov As String
        Dim Poraka1 As String
        Dim Poraka2 As String

        Dim Res As ResN = ResNasi.ResPrasDaj
        Dim bVikajEsc As Boolean = True
        Naslov = Res.GetStrRob(KodNasl)
        Poraka1 = Res.GetStrRob(Kod1)
        Poraka2 = Res.GetStrRob(Kod2)

        slY = Res.GetStrRob("KopceVORED")
        slN = Res.GetStrRob("KopceNE")

        With izbo
        .Poraka = Poraka1
        .Poraka2 = Poraka2
        .Naslov = Naslov
        .DA = slY
        .NE = slN
            If Not bVikajEsc Then .MozeEsc = False
        .Izbor1 = Kolku1.ToString
        .Izbor2 = Kolku2.ToString
        End With

        Dim Odg As DialogResult

        Odg = izbo.ShowDialog()
        Res = Nothing
        If Odg = DialogResult.Yes Then
            With izbo
        Kolku1 = Konv.TxtVoInt(.Izbor1)
        Kolku2 = Konv.TxtVoInt(.Izbor2)
            End With
        Return True
        Else
        Kolku1 = 0
        Kolku2 = 0
        Return False
        End If
        End Using

  End Function

    ''' <summary>
    ''' Asks for two Decimal amounts, either of which can be shown locked. A field whose MozeEdit
    ''' flag is False is made read-only, and its ByRef argument is left alone on both paths; only
    ''' editable fields are parsed on Yes or zeroed otherwise. Example: Iznos1 = 12.5 with MozeEdit1
    ''' False and MozeEdit2 True; after Yes, Iznos1 stays 12.5 and Iznos2 takes Konv.TxtVoDec of its
    ''' box, and after a cancel, Iznos1 still stays 12.5 while Iznos2 becomes 0.
    ''' </summary>
    Public Shared Function Opcii(ByVal KodNasl As String, ByVal Kod1 As String, _
                        ByRef Iznos1 As Decimal, ByVal MozeEdit1 As Boolean, _
                        ByVal Kod2 As String, ByRef Iznos2 As Decimal, ByVal MozeEdit2 As Boolean) As Boolean
        Using izbo As New IzborOpst(DaNe.Da, 2, 120, 100)
        Dim slY, slN, Naslov, Poraka1, Poraka2 As String
        Dim Res As ResN = ResNasi.ResPrasDaj
        Dim bVikajEsc As Boolean = True
        Naslov = Res.GetStrRob(KodNasl)
        Poraka1 = Res.GetStrRob(Kod1)
        Poraka2 = Res.GetStrRob(Kod2)

        slY = Res.GetStrRob("KopceVORED")
        slN = Res.GetStrRob("KopceNE")

        With izbo
            .Poraka = Poraka1
            .Poraka2 = Poraka2
            .Naslov = Naslov
            .DA = slY
            .NE = slN
            If Not bVikajEsc Then .MozeEsc = False
            .Izbor1 = Iznos1.ToString
            .Izbor2 = Iznos2.ToString
            ' When the first amount is locked, focus starts in the second box, so the user lands
            ' on the field they can change.
            If Not MozeEdit1 Then
                .txtIzbor1.ReadOnly = True
                .ActiveControl = .txtIzbor2
            End If
            If Not MozeEdit2 Then .txtIzbor2.ReadOnly = True
        End With

        Dim Odg As DialogResult

        Odg = izbo.ShowDialog()
        Res = Nothing
        If Odg = DialogResult.Yes Then
            With izbo
                ' Each amount is parsed only if its box was editable, so a locked value never goes
                ' through a round trip from its own text.
                If MozeEdit1 Then Iznos1 = Konv.TxtVoDec(.Izbor1)
                If MozeEdit2 Then Iznos2 = Konv.TxtVoDec(.Izbor2)
            End With
            Return True
        Else
            ' Locked amounts keep the caller's value even when the dialog is declined.
            If MozeEdit1 Then Iznos1 = 0
            If MozeEdit2 Then Iznos2 = 0
            Return False
        End If
        End Using

    End Function

    ''' <summary>
    ''' Pairs a Decimal amount with free text. The amount is read back with Konv.TxtVoDec and the
    ''' text unconverted; declining sets the amount to 0 and the text to an empty string.
    ''' </summary>
    Public Shared Function Opcii(ByVal KodNasl As String, ByVal Kod1 As String, ByRef Iznos1 As Decimal, _
                                 ByVal Kod2 As String, ByRef Opis2 As String) As Boolean
        Using izbo As New IzborOpst(DaNe.Da, 2, 40, 100)
        Dim slY As String
        Dim slN As String
        Dim Naslov As String
        Dim Poraka1 As String
        Dim Poraka2 As String

        Dim Res As ResN = ResNasi.ResPrasDaj
        Dim bVikajEsc As Boolean = True
        Naslov = Res.GetStrRob(KodNasl)
        Poraka1 = Res.GetStrRob(Kod1)
        Poraka2 = Res.GetStrRob(Kod2)

        slY = Res.GetStrRob("KopceVORED")
        slN = Res.GetStrRob("KopceNE")

        With izbo
            .Poraka = Poraka1
            .Poraka2 = Poraka2
            .Naslov = Naslov
            .DA = slY
            .NE = slN
            If Not bVikajEsc Then .MozeEsc = False
            .Izbor1 = Iznos1.ToString
            .Izbor2 = Opis2
        End With

        Dim Odg As DialogResult

        Odg = izbo.ShowDialog()
        Res = Nothing
        If Odg = DialogResult.Yes Then
            With izbo
                Iznos1 = Konv.TxtVoDec(.Izbor1)
                Opis2 = .Izbor2
            End With
            Return True
        Else
            Iznos1 = 0
            Opis2 = ""
            Return False
        End If
        End Using

    End Function

  ''' <summary>
  ''' Single Decimal field. A Decimal variable resolves here, while the same call with an Integer
  ''' variable goes to the Integer overload further down. Declining sets the amount to 0.
  ''' </summary>
  Public Shared Function Opcii(ByVal KodNasl As String, ByVal Kod1 As String, _
                            ByRef Iznos1 As Decimal) As Boolean
        Using izbo As New IzborOpst(DaNe.Da, 1, 120, 100)
        Dim slY As String
        Dim slN As String
        Dim Naslov As String
        Dim Poraka As String
        Dim Res As ResN = ResNasi.ResPrasDaj
        Dim bVikajEsc As Boolean = True
        Naslov = Res.GetStrRob(KodNasl)
        Poraka = Res.GetStrRob(Kod1)

        slY = Res.GetStrRob("KopceVORED")
        slN = Res.GetStrRob("KopceNE")

        With izbo
        .Poraka = Poraka
        .Naslov = Naslov
        .DA = slY
        .NE = slN
            If Not bVikajEsc Then .MozeEsc = False
        .Izbor1 = Iznos1.ToString
        End With

        Dim Odg As DialogResult

        Odg = izbo.ShowDialog()
        Res = Nothing
        If Odg = DialogResult.Yes Then
            With izbo
        Iznos1 = Konv.TxtVoDec(.Izbor1)
            End With
            Return True
        Else
        Iznos1 = 0
            Return False
        End If
        End Using

  End Function
  ''' <summary>
  ''' Works like the single-amount overload, except that DodatenTekst is put into Poraka2 as it is,
  ''' with no resource lookup, so the caller passes display text here and not a key.
  ''' </summary>
  Public Shared Function Opcii(ByVal KodNasl As String, ByVal Kod1 As String, _
                            ByRef Iznos1 As Decimal, ByVal DodatenTekst As String) As Boolean
        Using izbo As New IzborOpst(DaNe.Da, 1, 120, 100)
        Dim slY As String
        Dim slN As String
        Dim Naslov As String
        Dim Poraka As String
        Dim Res As ResN = ResNasi.ResPrasDaj
        Dim bVikajEsc As Boolean = True
        Naslov = Res.GetStrRob(KodNasl)
        Poraka = Res.GetStrRob(Kod1)

        slY = Res.GetStrRob("KopceVORED")
        slN = Res.GetStrRob("KopceNE")

        With izbo
            .Poraka = Poraka
            .Poraka2 = DodatenTekst
            .Naslov = Naslov
            .DA = slY
            .NE = slN
            If Not bVikajEsc Then .MozeEsc = False
            .Izbor1 = Iznos1.ToString
        End With

        Dim Odg As DialogResult

        Odg = izbo.ShowDialog()
        Res = Nothing
        If Odg = DialogResult.Yes Then
            With izbo
                Iznos1 = Konv.TxtVoDec(.Izbor1)
            End With
            Return True
        Else
            Iznos1 = 0
            Return False
        End If
        End Using

    End Function

    ''' <summary>
    ''' Single whole-number field, read back with Konv.TxtVoInt; declining sets Kolku1 to 0.
    ''' </summary>
    Public Shared Function Opcii(ByVal KodNasl As String, ByVal Kod1 As String, _
                        ByRef Kolku1 As Integer) As Boolean
        Using izbo As New IzborOpst(DaNe.Da, 1)
        Dim slY As String
        Dim slN As String
        Dim Naslov As String
        Dim Poraka As String
        Dim Res As ResN = ResNasi.ResPrasDaj
        Dim bVikajEsc As Boolean = True
        Naslov = Res.GetStrRob(KodNasl)
        Poraka = Res.GetStrRob(Kod1)

        slY = Res.GetStrRob("KopceVORED")
        slN = Res.GetStrRob("KopceNE")

        With izbo
            .Poraka = Poraka
            .Naslov = Naslov
            .DA = slY
            .NE = slN
            If Not bVikajEsc Then .MozeEsc = False
            .Izbor1 = Kolku1.ToString
        End With

        Dim Odg As DialogResult

        Odg = izbo.ShowDialog()
        Res = Nothing
        If Odg = DialogResult.Yes Then
            With izbo
                Kolku1 = Konv.TxtVoInt(.Izbor1)
            End With
            Return True
        Else
            Kolku1 = 0
            Return False
        End If
        End Using

    End Function
    ''' <summary>
    ''' Whole-number form of the extra-text overload: DodatenTekst goes into Poraka2 beside the
    ''' single Integer field without any lookup.
    ''' </summary>
    Public Shared Function Opcii(ByVal KodNasl As String, ByVal Kod1 As String, _
                        ByRef Kolku1 As Integer, ByVal DodatenTekst As String) As Boolean
        Using izbo As New IzborOpst(DaNe.Da, 1)
        Dim slY As String
        Dim slN As String
        Dim Naslov As String
        Dim Poraka As String
        Dim Res As ResN = ResNasi.ResPrasDaj
        Dim bVikajEsc As Boolean = True
        Naslov = Res.GetStrRob(KodNasl)
        Poraka = Res.GetStrRob(Kod1)

        slY = Res.GetStrRob("KopceVORED")
        slN = Res.GetStrRob("KopceNE")

        With izbo
            .Poraka = Poraka
            .Poraka2 = DodatenTekst
            .Naslov = Naslov
            .DA = slY
            .NE = slN
            If Not bVikajEsc Then .MozeEsc = False
            .Izbor1 = Kolku1.ToString
        End With

        Dim Odg As DialogResult

        Odg = izbo.ShowDialog()
        Res = Nothing
        If Odg = DialogResult.Yes Then
            With izbo
                Kolku1 = Konv.TxtVoInt(.Izbor1)
            End With
            Return True
        Else
            Kolku1 = 0
            Return False
        End If
        End Using

    End Function
    ''' <summary>
    ''' Two fields, a whole number and free text, built with True as the third constructor argument.
    ''' Here the extra text goes into Poraka3, while the looked-up Kod2 prompt takes Poraka2; in the
    ''' one-field overloads the extra text sits in Poraka2 instead. Declining sets Kolku1 to 0 and
    ''' Moznost2 to an empty string.
    ''' </summary>
    Public Shared Function Opcii(ByVal KodNasl As String, ByVal Kod1 As String, _
                        ByRef Kolku1 As Integer, ByVal DodatenTekst As String, _
                        ByVal Kod2 As String, ByRef Moznost2 As String) As Boolean
        Using izbo As New IzborOpst(DaNe.Da, 2, True)
        Dim slY As String
        Dim slN As String
        Dim Naslov As String
        Dim Poraka1 As String
        Dim Poraka2 As String
        Dim Res As ResN = ResNasi.ResPrasDaj
        Dim bVikajEsc As Boolean = True
        Naslov = Res.GetStrRob(KodNasl)
        Poraka1 = Res.GetStrRob(Kod1)
        Poraka2 = Res.GetStrRob(Kod2)

        slY = Res.GetStrRob("KopceVORED")
        slN = Res.GetStrRob("KopceNE")

        With izbo
            .Poraka = Poraka1
            .Poraka2 = Poraka2
            .Poraka3 = DodatenTekst
            .Naslov = Naslov
            .DA = slY
            .NE = slN
            If Not bVikajEsc Then .MozeEsc = False
            .Izbor1 = Kolku1.ToString
            .Izbor2 = Moznost2
        End With

        Dim Odg As DialogResult

        Odg = izbo.ShowDialog()
        Res = Nothing
        If Odg = DialogResult.Yes Then
            With izbo
                Kolku1 = Konv.TxtVoInt(.Izbor1)
                Moznost2 = .Izbor2
            End With
            Return True
        Else
            Kolku1 = 0
            Moznost2 = ""

            Return False
        End If
        End Using

    End Function

    ''' <summary>
    ''' Whole number plus a date edited as text. Datum is never reset here. When the dialog is
    ''' declined, or when the date text cannot be parsed, only Kolku1 is zeroed, Datum keeps the
    ''' caller's value and False is returned. The return value alone therefore cannot tell a cancel
    ''' apart from an unreadable date.
    ''' </summary>
    Public Shared Function Opcii(ByVal KodNasl As String, ByVal Kod1 As String, _
                            ByRef Kolku1 As Integer, _
                            ByVal Kod2 As String, ByRef Datum As Date) As Boolean
        Using izbo As New IzborOpst(DaNe.Da, 2)
        Dim slY As String
        Dim slN As String
        Dim Naslov As String
        Dim Poraka1 As String
        Dim Poraka2 As String

        Dim Res As ResN = ResNasi.ResPrasDaj
        Dim bVikajEsc As Boolean = True
        Naslov = Res.GetStrRob(KodNasl)
        Poraka1 = Res.GetStrRob(Kod1)
        Poraka2 = Res.GetStrRob(Kod2)

        slY = Res.GetStrRob("KopceVORED")
        slN = Res.GetStrRob("KopceNE")

        With izbo
            .Poraka = Poraka1
            .Poraka2 = Poraka2
            .Naslov = Naslov
            .DA = slY
            .NE = slN
            If Not bVikajEsc Then .MozeEsc = False
            .Izbor1 = Kolku1.ToString
            .Izbor2 = Datum.ToString
        End With

        Dim Odg As DialogResult

        Odg = izbo.ShowDialog()
        Res = Nothing
        If Odg = DialogResult.Yes Then
            With izbo
                Kolku1 = Konv.TxtVoInt(.Izbor1)
                ' Date.TryParse parses with the current culture, the same one Datum.ToString
                ' used to fill the box. Text it cannot read as a date is treated as a cancel.
                Dim noviDatum As Date
                If Not Date.TryParse(.Izbor2, noviDatum) Then
                    ' A failed date parse also zeroes Kolku1, even though its box was read one
                    ' line earlier, so the pair comes back as one declined result.
                    Kolku1 = 0
                    Return False
                End If
                ' Datum is assigned only after the text has parsed, so on failure the caller's
                ' date is left untouched.
                Datum = noviDatum
            End With
            Return True
        Else
            Kolku1 = 0
            Return False
        End If
        End Using

    End Function

  ''' <summary>
  ''' Single free-text field whose box width comes from SirinaChar through SirinaPoleChar. The value
  ''' comes back exactly as typed, with no conversion, and Poraka2 is given an empty string instead
  ''' of being left unset.
  ''' </summary>
  Public Shared Function Opcii(ByVal KodNasl As String, ByVal Kod1 As String, _
                            ByRef Vrednost As String, ByVal SirinaChar As Integer) As Boolean
        Using izbo As New IzborOpst(DaNe.Da, 1)
        Dim slY, slN, Naslov, Poraka, PorakaPrva As String
        Dim Res As ResN = ResNasi.ResPrasDaj
        Dim bVikajEsc As Boolean = True
        Naslov = Res.GetStrRob(KodNasl)
        Poraka = Res.GetStrRob(Kod1)
        PorakaPrva = ""

        slY = Res.GetStrRob("KopceVORED")
        slN = Res.GetStrRob("KopceNE")

        With izbo
        .Poraka = Poraka
        .Poraka2 = PorakaPrva
        .Naslov = Naslov
        .DA = slY
        .NE = slN
            .SirinaPoleChar = SirinaChar
            If Not bVikajEsc Then .MozeEsc = False
        .Izbor1 = Vrednost
        End With

        Dim Odg As DialogResult

        Odg = izbo.ShowDialog()
        Res = Nothing
        If Odg = DialogResult.Yes Then
            With izbo
        Vrednost = .Izbor1
            End With
            Return True
        Else
            Vrednost = ""
            Return False
        End If
        End Using

  End Function

  ''' <summary>
  ''' Single code field tied to the table named by ImeTabelaBridanoSifra, as the constructor flags
  ''' set up. The code comes back as typed, with no conversion, and declining clears it to an empty
  ''' string.
  ''' </summary>
  Public Shared Function Opcii(ByVal KodNasl As String, ByVal Kod1 As String, _
                        ByRef Sifrata As String, ByVal ImeTabelaBridanoSifra As String, _
                               ByVal SirinaChar As Integer) As Boolean
        ' The flags after the field count line up with the table names that follow: True goes with
        ' ImeTabelaBridanoSifra for the first field, and False with the empty name for the second.
        Using izbo As New IzborOpst(DaNe.Da, 1, True, False, ImeTabelaBridanoSifra, "")
        Dim slY, slN, Naslov, Poraka, PorakaPrva As String
        Dim Res As ResN = ResNasi.ResPrasDaj
        Dim bVikajEsc As Boolean = True
        Naslov = Res.GetStrRob(KodNasl)
        Poraka = Res.GetStrRob(Kod1)
        PorakaPrva = ""

        slY = Res.GetStrRob("KopceVORED")
        slN = Res.GetStrRob("KopceNE")

        With izbo
            .Poraka = Poraka
            .Poraka2 = PorakaPrva
            .Naslov = Naslov
            .DA = slY
            .NE = slN
            .SirinaPoleChar = SirinaChar
            If Not bVikajEsc Then .MozeEsc = False
            .Izbor1 = Sifrata
        End With

        Dim Odg As DialogResult

        Odg = izbo.ShowDialog()
        Res = Nothing
        If Odg = DialogResult.Yes Then
            With izbo
                Sifrata = .Izbor1
            End With
            Return True
        Else
            Sifrata = ""
            Return False
        End If
        End Using

    End Function
    ''' <summary>
    ''' Same as the previous code overload, except that wDodSirLbl and wDodSirTxt are passed to the
    ''' IzborOpst constructor after the table names; this method uses them nowhere else.
    ''' </summary>
    Public Shared Function Opcii(ByVal KodNasl As String, ByVal Kod1 As String, _
                        ByRef Sifrata As String, ByVal ImeTabelaBridanoSifra As String, _
                               ByVal SirinaChar As Integer, _
                        ByVal wDodSirLbl As Integer, ByVal wDodSirTxt As Integer) As Boolean
        Using izbo As New IzborOpst(DaNe.Da, 1, True, False, ImeTabelaBridanoSifra, "", wDodSirLbl, wDodSirTxt)
        Dim slY, slN, Naslov, Poraka, PorakaPrva As String
        Dim Res As ResN = ResNasi.ResPrasDaj
        Dim bVikajEsc As Boolean = True
        Naslov = Res.GetStrRob(KodNasl)
        Poraka = Res.GetStrRob(Kod1)
        PorakaPrva = ""

        slY = Res.GetStrRob("KopceVORED")
        slN = Res.GetStrRob("KopceNE")

        With izbo
            .Poraka = Poraka
            .Poraka2 = PorakaPrva
            .Naslov = Naslov
            .DA = slY
            .NE = slN
            .SirinaPoleChar = SirinaChar
            If Not bVikajEsc Then .MozeEsc = False
            .Izbor1 = Sifrata
        End With

        Dim Odg As DialogResult

        Odg = izbo.ShowDialog()
        Res = Nothing
        If Odg = DialogResult.Yes Then
            With izbo
                Sifrata = .Izbor1
            End With
            Return True
        Else
            Sifrata = ""
            Return False
        End If
        End Using

    End Function

    ''' <summary>
    ''' A code field tied to a table, plus a free-text second field. Each box gets its own width,
    ''' SirinaChar and SirinaChar2; both values come back as typed and both are cleared on decline.
    ''' </summary>
    Public Shared Function Opcii(ByVal KodNasl As String, ByVal Kod1 As String, _
                                  ByRef Sifrata As String, ByVal ImeTabelaBridanoSifra As String, _
                            ByVal SirinaChar As Integer, _
                                  ByVal Kod2 As String, ByRef Vrednost2 As String, ByVal SirinaChar2 As Integer) As Boolean
        Using izbo As New IzborOpst(DaNe.Da, 2, True, False, ImeTabelaBridanoSifra, "")
        Dim slY, slN, Naslov, Poraka1, Poraka2 As String
        Dim Res As ResN = ResNasi.ResPrasDaj
        Dim bVikajEsc As Boolean = True
        Naslov = Res.GetStrRob(KodNasl)
        Poraka1 = Res.GetStrRob(Kod1)
        Poraka2 = Res.GetStrRob(Kod2)

        slY = Res.GetStrRob("KopceVORED")
        slN = Res.GetStrRob("KopceNE")

        With izbo
            .Poraka = Poraka1
            .Poraka2 = Poraka2
            .Naslov = Naslov
            .DA = slY
            .NE = slN
            .SirinaPoleChar = SirinaChar
            .SirinaPoleChar2 = SirinaChar2
            If Not bVikajEsc Then .MozeEsc = False
            .Izbor1 = Sifrata
            .Izbor2 = Vrednost2
        End With

        Dim Odg As DialogResult

        Odg = izbo.ShowDialog()
        Res = Nothing
        If Odg = DialogResult.Yes Then
            With izbo
                Sifrata = .Izbor1
                Vrednost2 = .Izbor2
            End With
            Return True
        Else
            Sifrata = ""
            Vrednost2 = ""

            Return False
        End If
        End Using

    End Function

  ''' <summary>
  ''' A code field plus a date edited as text. The date enters the box through Date.ToString and is
  ''' read back through Konv.ObjVoDate. On decline the code is cleared and Datum takes whatever
  ''' Konv.ObjVoDate returns for an empty string. The date box's width goes to SirinaPoleChar2, the
  ''' same property the text fields use.
  ''' </summary>
  Public Shared Function Opcii(ByVal KodNasl As String, ByVal Kod1 As String, _
                        ByRef Sifrata As String, ByVal ImeTabelaBridanoSifra As String, _
                               ByVal SirinaChar As Integer, _
                        ByVal Kod2 As String, ByRef Datum As Date, ByVal SirinaChar2 As Integer) As Boolean
        Using izbo As New IzborOpst(DaNe.Da, 2, True, False, ImeTabelaBridanoSifra, "")
        Dim slY, slN, Naslov, Poraka1, Poraka2 As String
        Dim Res As ResN = ResNasi.ResPrasDaj
        Dim bVikajEsc As Boolean = True
        Naslov = Res.GetStrRob(KodNasl)
        Poraka1 = Res.GetStrRob(Kod1)
        Poraka2 = Res.GetStrRob(Kod2)

        slY = Res.GetStrRob("KopceVORED")
        slN = Res.GetStrRob("KopceNE")

        With izbo
            .Poraka = Poraka1
            .Poraka2 = Poraka2
            .Naslov = Naslov
            .DA = slY
            .NE = slN
            .SirinaPoleChar = SirinaChar
            .SirinaPoleChar2 = SirinaChar2
            If Not bVikajEsc Then .MozeEsc = False
            .Izbor1 = Sifrata
            .Izbor2 = Datum.ToString
        End With

        Dim Odg As DialogResult

        Odg = izbo.ShowDialog()
        Res = Nothing
        If Odg = DialogResult.Yes Then
            With izbo
                Sifrata = .Izbor1
                ' The box started from Datum.ToString, so an unedited date makes its round trip
                ' through that pair of conversions.
                Datum = Konv.ObjVoDate(.Izbor2)
            End With
            Return True
        Else
            Sifrata = ""
            Datum = Konv.ObjVoDate("")

            Return False
        End If
        End Using

    End Function

  ''' <summary>
  ''' Differs from the previous overload only in two ways: it passes soDatum to the constructor, and
  ''' it puts the second width into SirinaPoleDat2 instead of SirinaPoleChar2. The date still
  ''' travels as text through Izbor2 and Konv.ObjVoDate.
  ''' </summary>
  Public Shared Function Opcii(ByVal KodNasl As String, ByVal Kod1 As String, _
                        ByRef Sifrata As String, ByVal ImeTabelaBridanoSifra As String, _
                               ByVal SirinaChar As Integer, _
                        ByVal Kod2 As String, ByRef Datum As Date, ByVal SirinaChar2 As Integer, ByVal soDatum As Boolean) As Boolean
        Using izbo As New IzborOpst(DaNe.Da, 2, True, False, ImeTabelaBridanoSifra, "", soDatum)
        Dim slY, slN, Naslov, Poraka1, Poraka2 As String
        Dim Res As ResN = ResNasi.ResPrasDaj
        Dim bVikajEsc As Boolean = True
        Naslov = Res.GetStrRob(KodNasl)
        Poraka1 = Res.GetStrRob(Kod1)
        Poraka2 = Res.GetStrRob(Kod2)

        slY = Res.GetStrRob("KopceVORED")
        slN = Res.GetStrRob("KopceNE")

        With izbo
            .Poraka = Poraka1
            .Poraka2 = Poraka2
            .Naslov = Naslov
            .DA = slY
            .NE = slN
            .SirinaPoleChar = SirinaChar
            .SirinaPoleDat2 = SirinaChar2
            If Not bVikajEsc Then .MozeEsc = False
            .Izbor1 = Sifrata
            .Izbor2 = Datum.ToString
        End With

        Dim Odg As DialogResult

        Odg = izbo.ShowDialog()
        Res = Nothing
        If Odg = DialogResult.Yes Then
            With izbo
                Sifrata = .Izbor1
                Datum = Konv.ObjVoDate(.Izbor2)
            End With
            Return True
        Else
            Sifrata = ""
            Datum = Konv.ObjVoDate("")
            Return False
        End If
        End Using

    End Function

  ''' <summary>
  ''' Three fields: two codes, each tied to its own table through the True, True flags and the two
  ''' names, then free text. Each field gets its own width; all three come back as typed and are
  ''' cleared to empty strings on decline.
  ''' </summary>
  Public Shared Function Opcii(ByVal KodNasl As String, ByVal Kod1 As String, _
                        ByRef Sifra1 As String, ByVal ImeTabelaBridanoSifra1 As String, _
                            ByVal SirinaChar1 As Integer, _
                        ByVal Kod2 As String, _
                        ByRef Sifra2 As String, ByVal ImeTabelaBridanoSifra2 As String, _
                            ByVal SirinaChar2 As Integer, _
                                   ByVal Kod3 As String, ByRef Vrednost3 As String, _
                           ByVal SirinaChar3 As Integer) As Boolean
        Using izbo As New IzborOpst(DaNe.Da, 3, True, True, ImeTabelaBridanoSifra1, ImeTabelaBridanoSifra2)
        Dim slY, slN, Naslov, Poraka1, Poraka2, Poraka3 As String
        Dim Res As ResN = ResNasi.ResPrasDaj
        Dim bVikajEsc As Boolean = True
        Naslov = Res.GetStrRob(KodNasl)
        Poraka1 = Res.GetStrRob(Kod1)
        Poraka2 = Res.GetStrRob(Kod2)
        Poraka3 = Res.GetStrRob(Kod3)
        slY = Res.GetStrRob("KopceVORED")
        slN = Res.GetStrRob("KopceNE")

        With izbo
            .Poraka = Poraka1
            .Poraka2 = Poraka2
            .Poraka3 = Poraka3
            .Naslov = Naslov
            .DA = slY
            .NE = slN
            .SirinaPoleChar = SirinaChar1
            .SirinaPoleChar2 = SirinaChar2
            .SirinaPoleChar3 = SirinaChar3

            If Not bVikajEsc Then .MozeEsc = False
            .Izbor1 = Sifra1
            .Izbor2 = Sifra2
            .Izbor3 = Vrednost3
        End With

        Dim Odg As DialogResult

        Odg = izbo.ShowDialog()
        Res = Nothing
        If Odg = DialogResult.Yes Then
            With izbo
                Sifra1 = .Izbor1
                Sifra2 = .Izbor2
                Vrednost3 = .Izbor3
            End With
            Return True
        Else
            Sifra1 = ""
            Sifra2 = ""
            Vrednost3 = ""

            Return False
        End If
        End Using

    End Function

  ''' <summary>
  ''' Code, date and text. Overloads above move the date through Izbor2 as a string, but this one
  ''' sets IzborDat2 directly as a Date, so no text conversion happens in either direction.
  ''' </summary>
  Public Shared Function Opcii(ByVal KodNasl As String, ByVal Kod1 As String, _
                        ByRef Sifra1 As String, ByVal ImeTabelaBridanoSifra1 As String, _
                        ByVal SirinaChar1 As Integer, _
                        ByVal Kod2 As String, _
                        ByRef Vrednost2 As Date, ByVal SirinaDat2 As Integer, _
                        ByVal Kod3 As String, ByRef Vrednost3 As String, _
                               ByVal SirinaChar3 As Integer) As Boolean
        Using izbo As New IzborOpst(DaNe.Da, 3, True, False, ImeTabelaBridanoSifra1, "", True)
        Dim slY, slN, Naslov, Poraka1, Poraka2, Poraka3 As String
        Dim Res As ResN = ResNasi.ResPrasDaj
        Dim bVikajEsc As Boolean = True
        Naslov = Res.GetStrRob(KodNasl)
        Poraka1 = Res.GetStrRob(Kod1)
        Poraka2 = Res.GetStrRob(Kod2)
        Poraka3 = Res.GetStrRob(Kod3)
        slY = Res.GetStrRob("KopceVORED")
        slN = Res.GetStrRob("KopceNE")

        With izbo
            .Poraka = Poraka1
            .Poraka2 = Poraka2
            .Poraka3 = Poraka3
            .Naslov = Naslov
            .DA = slY
            .NE = slN
            .SirinaPoleChar = SirinaChar1
            .SirinaPoleDat2 = SirinaDat2
            .SirinaPoleChar3 = SirinaChar3

            If Not bVikajEsc Then .MozeEsc = False
            .Izbor1 = Sifra1
            .IzborDat2 = Vrednost2
            .Izbor3 = Vrednost3
        End With

        Dim Odg As DialogResult

        Odg = izbo.ShowDialog()
        Res = Nothing
        If Odg = DialogResult.Yes Then
            With izbo
                Sifra1 = .Izbor1
                Vrednost2 = .IzborDat2
                Vrednost3 = .Izbor3
            End With
            Return True
        Else
            Sifra1 = ""
            ' On decline the date is set to Date.Today, not to the caller's original value, so the
            ' caller's date is overwritten while both strings become empty.
            Vrednost2 = Date.Today
            Vrednost3 = ""

            Return False
        End If
        End Using

    End Function

    ''' <summary>
    ''' Code and typed date, the two-field form of the overload above. It needs its own name because
    ''' its parameter types exactly match the code-and-date Opcii overload that moves Datum as text,
    ''' and overloads cannot differ by parameter names alone. Declining clears the code and sets the
    ''' date to Date.Today.
    ''' </summary>
    Public Shared Function OpciiDat(ByVal KodNasl As String, ByVal Kod1 As String, _
                         ByRef Sifra1 As String, ByVal ImeTabelaBridanoSifra1 As String, _
                         ByVal SirinaChar1 As Integer, _
                         ByVal Kod2 As String, _
                         ByRef Vrednost2 As Date, ByVal SirinaDat2 As Integer) As Boolean
        Using izbo As New IzborOpst(DaNe.Da, 2, True, False, ImeTabelaBridanoSifra1, "", True)
        Dim slY, slN, Naslov, Poraka1, Poraka2, Poraka3 As String
        Dim Res As ResN = ResNasi.ResPrasDaj
        Dim bVikajEsc As Boolean = True
        Naslov = Res.GetStrRob(KodNasl)
        Poraka1 = Res.GetStrRob(Kod1)
        Poraka2 = Res.GetStrRob(Kod2)
        slY = Res.GetStrRob("KopceVORED")
        slN = Res.GetStrRob("KopceNE")

        With izbo
            .Poraka = Poraka1
            .Poraka2 = Poraka2
            .Poraka3 = Poraka3
            .Naslov = Naslov
            .DA = slY
            .NE = slN
            .SirinaPoleChar = SirinaChar1
            .SirinaPoleDat2 = SirinaDat2

            If Not bVikajEsc Then .MozeEsc = False
            .Izbor1 = Sifra1
            .IzborDat2 = Vrednost2
        End With

        Dim Odg As DialogResult

        Odg = izbo.ShowDialog()
        Res = Nothing
        If Odg = DialogResult.Yes Then
            With izbo
                Sifra1 = .Izbor1
                Vrednost2 = .IzborDat2
            End With
            Return True
        Else
            Sifra1 = ""
            Vrednost2 = Date.Today

            Return False
        End If
        End Using

    End Function

    ''' <summary>
    ''' Three table-bound codes plus a fourth text field governed by DodPole4. The constructor
    ''' receives the three table names and widths, plus DodPole4, the raw Kod4 key and the starting
    ''' Vrednost4. The widths and the fourth value are then also set through the form's properties,
    ''' and Poraka4 gets the looked-up text of Kod4. All four values come back as typed.
    ''' </summary>
    Public Shared Function Opcii(ByVal KodNasl As String, ByVal Kod1 As String, _
                        ByRef Sifra1 As String, ByVal ImeTabelaBridanoSifra1 As String, _
                            ByVal SirinaChar1 As Integer, _
                        ByVal Kod2 As String, _
                        ByRef Sifra2 As String, ByVal ImeTabelaBridanoSifra2 As String, _
                            ByVal SirinaChar2 As Integer, _
                                   ByVal Kod3 As String, _
                                   ByRef Sifra3 As String, ByVal ImeTabelaBridanoSifra3 As String, _
                            ByVal SirinaChar3 As Integer, _
                                   ByVal DodPole4 As DaNe, ByVal Kod4 As String, ByRef Vrednost4 As String, _
                           ByVal SirinaChar4 As Integer) As Boolean
        Using izbo As New IzborOpst(DaNe.Da, 3, True, True, True, _
                                    ImeTabelaBridanoSifra1, ImeTabelaBridanoSifra2, ImeTabelaBridanoSifra3, _
                                    SirinaChar1, SirinaChar2, SirinaChar3, DodPole4, Kod4, Vrednost4, SirinaChar4)
        Dim slY, slN, Naslov, Poraka1, Poraka2, Poraka3, Poraka4 As String
        Dim Res As ResN = ResNasi.ResPrasDaj
        Dim bVikajEsc As Boolean = True
        Naslov = Res.GetStrRob(KodNasl)
        Poraka1 = Res.GetStrRob(Kod1)
        Poraka2 = Res.GetStrRob(Kod2)
        Poraka3 = Res.GetStrRob(Kod3)
        Poraka4 = Res.GetStrRob(Kod4)
        slY = Res.GetStrRob("KopceVORED")
        slN = Res.GetStrRob("KopceNE")

        With izbo
            .Poraka = Poraka1
            .Poraka2 = Poraka2
            .Poraka3 = Poraka3
            .Poraka4 = Poraka4
            .Naslov = Naslov
            .DA = slY
            .NE = slN
            .SirinaPoleChar = SirinaChar1
            .SirinaPoleChar2 = SirinaChar2
            .SirinaPoleChar3 = SirinaChar3
            .SirinaPoleChar4 = SirinaChar4
            If Not bVikajEsc Then .MozeEsc = False
            .Izbor1 = Sifra1
            .Izbor2 = Sifra2
            .Izbor3 = Sifra3
            .Izbor4 = Vrednost4
        End With

        Dim Odg As DialogResult

        Odg = izbo.ShowDialog()
        Res = Nothing
        If Odg = DialogResult.Yes Then
            With izbo
                Sifra1 = .Izbor1
                Sifra2 = .Izbor2
                Sifra3 = .Izbor3
                Vrednost4 = .Izbor4
            End With
            Return True
        Else
            ' All four outputs are cleared to empty strings on decline, whatever DodPole4 was.
            Sifra1 = ""
            Sifra2 = ""
            Sifra3 = ""
            Vrednost4 = ""
            Return False
        End If
        End Using

    End Function


End Class
