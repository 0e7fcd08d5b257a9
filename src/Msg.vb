' Shows the program's modal message boxes, built from resource keys. Each public entry point takes
' a ResourceManager from ResNasi (ResPrasDaj or ResPorDaj) and resolves its texts through it. It
' then fills the properties of one dialog form: MsgKraj for yes/no, MsgKopce for a single button,
' MsgOpst for warnings, MsgDveOpc for a two-option choice. The dialog result becomes a Boolean
' that is True only for DialogResult.Yes, or the Integer choice. PodeliPor splits longer texts at
' a separator taken from the resources, so the form gets a first sentence and a remainder.
Imports System.Resources.ResourceManager
Imports System.Globalization.CultureInfo
Imports System.Threading.Thread

Public Class Msg

    ''' <summary>
    ''' Chooses which resource set InternoKazi reads: Pras uses ResNasi.ResPrasDaj, Por uses
    ''' ResNasi.ResPorDaj; both Kazi overloads pass Pras.
    ''' </summary>
    Private Enum OdKojResurs
        Pras
        Por
    End Enum

    ''' <summary>
    ''' Yes/no question that leaves Esc enabled; delegates to the three-argument overload.
    ''' </summary>
    Public Shared Function Pras(ByVal KodPoraka As String, ByVal DefDaNe As DaNe) As Boolean
        Return Pras(KodPoraka, DefDaNe, True)
    End Function

    ''' <summary>
    ''' DefDaNe goes to the MsgKraj constructor. PrifatiEsc False sets MozeEsc False, otherwise the
    ''' form keeps its own setting. Returns True only for DialogResult.Yes, so No, Esc or any other
    ''' close gives False.
    ''' </summary>
    Public Shared Function Pras(ByVal KodPoraka As String, ByVal DefDaNe As DaNe, ByVal PrifatiEsc As Boolean) As Boolean
        Dim Potvrda As MsgKraj = New MsgKraj(DefDaNe)
        Dim KrajNaslov, KrajPoraka, TekstDA, TekstNE, Poraka1, Poraka2 As String
        Dim EkranRes As Resources.ResourceManager

        EkranRes = ResNasi.ResPrasDaj
        KrajNaslov = "PLATA"

        ' A code starting with EkranOpst.PrefixNeKod is literal text: the prefix is stripped and
        ' the rest is shown without a resource lookup.
        If KodPoraka.StartsWith(EkranOpst.PrefixNeKod) Then
            KrajPoraka = EkranOpst.OcistiOdPrefix(KodPoraka, EkranOpst.PrefixNeKod)
        Else
            KrajPoraka = EkranRes.GetString(KodPoraka)
        End If
        TekstDA = EkranRes.GetString("KopceVORED")
        TekstNE = EkranRes.GetString("KopceNE")

        Dim Tocka As String
        Tocka = EkranRes.GetString("Tocka")
        ' A missing or blank text still shows a dialog, with the key after a fixed label, so an
        ' absent resource entry is visible instead of an empty box; Poraka2 then stays Nothing.
        If KrajPoraka Is Nothing OrElse _
            (Not KrajPoraka Is Nothing AndAlso KrajPoraka.Trim = "") Then
            Poraka1 = "nema: " & KodPoraka
        Else
            PodeliPor(KrajPoraka, Poraka1, Poraka2, Tocka)
        End If

        With Potvrda
            .Poraka = Poraka1
            .Poraka2 = Poraka2

            .Naslov = KrajNaslov
            .DA = TekstDA
            .NE = TekstNE
            If Not PrifatiEsc Then
                .MozeEsc = False
            End If
        End With

        Dim Rez As System.Windows.Forms.DialogResult

        Rez = Potvrda.ShowDialog
        ' Rez already holds the ShowDialog result, so disposing the form afterwards does not
        ' affect the answer.
        Potvrda.Dispose()
        EkranRes = Nothing
        If Rez = Windows.Forms.DialogResult.Yes Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Goes through the four-argument overload, which supplies the default button keys.
    ''' </summary>
    Public Shared Function Pras(ByVal KodPoraka As String, ByVal PlusInformacija As String, ByVal DefDaNe As DaNe) As Boolean
        Return Pras(KodPoraka, PlusInformacija, DefDaNe, True)
    End Function
    ''' <summary>
    ''' Same flow as the plain yes/no overload, plus extra text in PlusInfo1 and optional button
    ''' keys. An empty button key falls back to KopceVORED or KopceNE, so passing those keys or ""
    ''' gives the same captions.
    ''' </summary>
    Public Shared Function Pras(ByVal KodPoraka As String, ByVal PlusInfo1 As String, ByVal DefDaNe As DaNe, ByVal PrifatiEsc As Boolean, ByVal KodKopceVoRed As String, ByVal KodKopceNe As String) As Boolean
        Dim Potvrda As MsgKraj = New MsgKraj(DefDaNe)
        Dim KrajNaslov, KrajPoraka, PlusInfo2, TekstDA, TekstNE, Poraka1, Poraka2 As String
        Dim EkranRes As Resources.ResourceManager

        EkranRes = ResNasi.ResPrasDaj
        KrajNaslov = "PLATA"

        If KodPoraka.StartsWith(EkranOpst.PrefixNeKod) Then
            KrajPoraka = EkranOpst.OcistiOdPrefix(KodPoraka, EkranOpst.PrefixNeKod)
        Else
            KrajPoraka = EkranRes.GetString(KodPoraka)
        End If
        ' PlusInfo1 starting with EkranOpst.PrefixDaKod is a resource key, with the prefix
        ' stripped before the lookup; any other value is shown as it is, the opposite sense to
        ' PrefixNeKod on the main message.
        If PlusInfo1.StartsWith(EkranOpst.PrefixDaKod) Then
            PlusInfo2 = EkranRes.GetString(EkranOpst.OcistiOdPrefix(PlusInfo1, EkranOpst.PrefixDaKod))
        Else
            PlusInfo2 = PlusInfo1
        End If
        If KodKopceVoRed = "" Then
            TekstDA = EkranRes.GetString("KopceVORED")
        Else
            TekstDA = EkranRes.GetString(KodKopceVoRed)
        End If
        If KodKopceNe = "" Then
            TekstNE = EkranRes.GetString("KopceNE")
        Else
            TekstNE = EkranRes.GetString(KodKopceNe)
        End If

        Dim Tocka As String
        Tocka = EkranRes.GetString("Tocka")
        If KrajPoraka Is Nothing OrElse _
            (Not KrajPoraka Is Nothing AndAlso KrajPoraka.Trim = "") Then
            Poraka1 = "nema: " & KodPoraka
        Else
            PodeliPor(KrajPoraka, Poraka1, Poraka2, Tocka)
        End If

        With Potvrda
            .Poraka = Poraka1
            ' The extra text always follows the second part after a space; when Poraka2 is empty
            ' or Nothing the result begins with that space.
            .Poraka2 = Poraka2 & " " & PlusInfo2
            .Naslov = KrajNaslov
            .DA = TekstDA
            .NE = TekstNE
            If Not PrifatiEsc Then
                .MozeEsc = False
            End If
        End With

        Dim Rez As System.Windows.Forms.DialogResult

        Rez = Potvrda.ShowDialog
        Potvrda.Dispose()
        EkranRes = Nothing
        If Rez = Windows.Forms.DialogResult.Yes Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Passes the default button keys explicitly; they match the fallbacks used for empty keys.
    ''' </summary>
    Public Shared Function Pras(ByVal KodPoraka As String, ByVal PlusInformacija As String, ByVal DefDaNe As DaNe, ByVal PrifatiEsc As Boolean) As Boolean
        Return Pras(KodPoraka, PlusInformacija, DefDaNe, PrifatiEsc, "KopceVORED", "KopceNE")
    End Function
    ''' <summary>
    ''' Two-option dialog. KodNaslov, KodGorePoraka1, KodPoraka1, KodPoraka2, KodIzbor and
    ''' KodTekstKopce are resource keys, while GorePoraka2, Vrednost1, Vrednost2 and DefIzbor reach
    ''' MsgDveOpc unchanged. Returns the form's Izbrano, read after ShowDialog and before Dispose.
    ''' </summary>
    Public Shared Function Pras(ByVal KodNaslov As String, ByVal KodGorePoraka1 As String, ByVal GorePoraka2 As String, _
                                ByVal KodPoraka1 As String, ByVal Vrednost1 As String, ByVal KodPoraka2 As String, ByVal Vrednost2 As String, _
                                ByVal KodIzbor As String, ByVal DefIzbor As String, ByVal KodTekstKopce As String) As Integer

        Dim DvaOpc As MsgDveOpc
        Dim EkranRes As Resources.ResourceManager
        Dim TekstNaslov, GorePoraka1 As String
        Dim TekstPoraka1, TekstPoraka2, VrVrednost1, VrVrednost2, TekstIzbor, TekstInstr As String
        EkranRes = ResNasi.ResPrasDaj

        TekstNaslov = EkranRes.GetString(KodNaslov)
        GorePoraka1 = EkranRes.GetString(KodGorePoraka1)
        TekstPoraka1 = EkranRes.GetString(KodPoraka1)
        TekstPoraka2 = EkranRes.GetString(KodPoraka2)
        VrVrednost1 = Vrednost1
        VrVrednost2 = Vrednost2
        TekstIzbor = EkranRes.GetString(KodIzbor)
        TekstInstr = EkranRes.GetString(KodTekstKopce)

        DvaOpc = New MsgDveOpc(TekstNaslov, GorePoraka1, GorePoraka2, TekstPoraka1, VrVrednost1, TekstPoraka2, VrVrednost2, TekstIzbor, DefIzbor, TekstInstr)
        DvaOpc.ShowDialog()
        Dim Izbor As Integer = DvaOpc.Izbrano
        DvaOpc.Dispose()
        Return Izbor
    End Function

    ''' <summary>
    ''' One-button notices from the Pras resource set; the result is True only when the form returns
    ''' Yes.
    ''' </summary>
    Public Shared Function Kazi(ByVal KodPoraka As String) As Boolean
        Return InternoKazi(KodPoraka, OdKojResurs.Pras)
    End Function
    Public Shared Function Kazi(ByVal KodPoraka As String, ByVal DodPoraka As String) As Boolean
        Return InternoKazi(KodPoraka, DodPoraka, OdKojResurs.Pras)
    End Function

    ''' <summary>
    ''' Looks the key up in the ResPorDaj set and shows it as a warning through InternoPor; the
    ''' second overload appends text that is not from resources after a space.
    ''' </summary>
    Public Shared Function Por(ByVal KodOdResPor As String) As Boolean
        Dim EkranRes As Resources.ResourceManager
        Dim Poraki As String

        EkranRes = ResNasi.ResPorDaj
        Poraki = EkranRes.GetString(KodOdResPor)

        Return InternoPor(Poraki)
    End Function

    Public Shared Function Por(ByVal KodOdResPor As String, ByVal DodPorakaNeOdRes As String) As Boolean
        Dim EkranRes As Resources.ResourceManager
        Dim Poraki As String

        EkranRes = ResNasi.ResPorDaj
        Poraki = EkranRes.GetString(KodOdResPor)

        Return InternoPor(Poraki & " " & DodPorakaNeOdRes)
    End Function

    ''' <summary>
    ''' Shows an already resolved text in MsgOpst with the KopceVORED caption from the Por set. The
    ''' text is not split by PodeliPor, so it appears as one message.
    ''' </summary>
    Public Shared Function InternoPor(ByVal Poraka As String) As Boolean
        Dim Predupreduvanje As MsgOpst = New MsgOpst
        Dim EkranRes As Resources.ResourceManager
        Dim PoraNaslov, PoraDa, Poraka1, Poraka2 As String

        EkranRes = ResNasi.ResPorDaj
        PoraNaslov = "PLATA"

        PoraDa = EkranRes.GetString("KopceVORED")

        Dim Rez As System.Windows.Forms.DialogResult

        With Predupreduvanje
            .Poraka = Poraka
            .Naslov = PoraNaslov
            .DA = PoraDa
        End With

        Rez = Predupreduvanje.ShowDialog
        EkranRes = Nothing
        If Rez = Windows.Forms.DialogResult.Yes Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Resolves KodPoraka in the chosen set, splits it and shows MsgKopce; both branches use the
    ''' same title.
    ''' </summary>
    Private Shared Function InternoKazi(ByVal KodPoraka As String, ByVal KojResource As OdKojResurs) As Boolean
        Dim Karpa As MsgKopce = New MsgKopce
        Dim PoraNaslov, Poraka, PoraDa, Poraka1, Poraka2 As String
        Dim EkranRes As Resources.ResourceManager

        If KojResource = OdKojResurs.Pras Then
            EkranRes = ResNasi.ResPrasDaj
            PoraNaslov = "PLATA"
        Else    'OdKojResurs.Por
            EkranRes = ResNasi.ResPorDaj
            PoraNaslov = "PLATA"
        End If

        Poraka = EkranRes.GetString(KodPoraka)
        PoraDa = EkranRes.GetString("KopceVORED")
        Dim Tocka As String
        Tocka = EkranRes.GetString("Tocka")
        If Poraka Is Nothing OrElse _
            (Not Poraka Is Nothing AndAlso Poraka.Trim = "") Then
            Poraka1 = "nema: " & KodPoraka
        Else
            PodeliPor(Poraka, Poraka1, Poraka2, Tocka)
        End If

        Dim Rez As System.Windows.Forms.DialogResult

        With Karpa
            .Poraka = Poraka1
            .Poraka2 = Poraka2
            .Naslov = PoraNaslov
            .DA = PoraDa
        End With

        Rez = Karpa.ShowDialog
        Karpa.Dispose()
        EkranRes = Nothing
        If Rez = Windows.Forms.DialogResult.Yes Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' DodPoraka starting with EkranOpst.PrefixDaKod is looked up as a key and joined after a ".";
    ''' otherwise it is appended verbatim with no separator.
    ''' </summary>
    Private Shared Function InternoKazi(ByVal KodPoraka As String, ByVal DodPoraka As String, ByVal KojResource As OdKojResurs) As Boolean
        Dim Karpa As MsgKopce = New MsgKopce
        Dim PoraNaslov, Poraka, PoraDa, Poraka1, Poraka2, DodPor As String
        Dim EkranRes As Resources.ResourceManager

        If KojResource = OdKojResurs.Pras Then
            EkranRes = ResNasi.ResPrasDaj
        Else    'OdKojResurs.Por
            EkranRes = ResNasi.ResPorDaj
        End If

        PoraNaslov = "PLATA"

        If DodPoraka.StartsWith(EkranOpst.PrefixDaKod) Then
            DodPor = "."
            DodPor = DodPor & EkranRes.GetString(EkranOpst.OcistiOdPrefix(DodPoraka, EkranOpst.PrefixDaKod))
        Else
            DodPor = DodPoraka
        End If
        ' Concatenation turns a Nothing lookup into a string, so Poraka is never Nothing here. The
        ' fallback below fires only if both parts are blank; a missing main key with extra text
        ' shows just the extra text.
        Poraka = EkranRes.GetString(KodPoraka) & DodPor
        PoraDa = EkranRes.GetString("KopceVORED")
        Dim Tocka As String
        Tocka = EkranRes.GetString("Tocka")
        If Poraka Is Nothing OrElse _
            (Not Poraka Is Nothing AndAlso Poraka.Trim = "") Then
            Poraka1 = "nema: " & KodPoraka
        Else
            PodeliPor(Poraka, Poraka1, Poraka2, Tocka)
        End If

        Dim Rez As System.Windows.Forms.DialogResult

        With Karpa
            .Poraka = Poraka1
            .Poraka2 = Poraka2
            .Naslov = PoraNaslov
            .DA = PoraDa
        End With

        Rez = Karpa.ShowDialog
        Karpa.Dispose()
        EkranRes = Nothing
        If Rez = Windows.Forms.DialogResult.Yes Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Splits at the first occurrence of Tocka, keeping one separator character on Poraka1 and
    ''' trimming Poraka2. With a full stop as separator, "Saved. Close now" gives ind 5, Poraka1
    ''' "Saved." and Poraka2 "Close now". Without Tocka it tries AltSeparator from the Pras set,
    ''' even when the caller used the Por set. If neither is found, Poraka1 gets the whole text and
    ''' Poraka2 is "". A Nothing text leaves both outputs unchanged.
    ''' </summary>
    Private Shared Sub PodeliPor(ByVal Poraka As String, ByRef Poraka1 As String, ByRef Poraka2 As String, ByVal Tocka As String)
        Dim ind As Integer

        If Not Poraka Is Nothing Then
            ind = Poraka.IndexOf(Tocka)
            If ind >= 0 Then
                Poraka1 = Poraka.Substring(0, ind + 1)
                Poraka2 = Poraka.Substring(ind + 1).Trim
            Else
                Dim AltSeparator As String
                Dim EkranResAlt As Resources.ResourceManager

                EkranResAlt = ResNasi.ResPrasDaj
                AltSeparator = EkranResAlt.GetString("AltSeparator")
                ind = Poraka.IndexOf(AltSeparator)
                If ind >= 0 Then
                    Poraka1 = Poraka.Substring(0, ind + 1)
                    Poraka2 = Poraka.Substring(ind + 1).Trim
                Else
                    Poraka1 = Poraka
                    Poraka2 = ""
                End If
            End If
        End If
    End Sub

End Class
