' Builds and launches payroll filing and statistical reports. Each shared routine picks a report
' name, a stored procedure and a title, then adjusts them for the country code in TekParam.Drzava
' and for option flags. It fills a SqlCommand on the shared connection cn, turning empty inputs
' into DBNull parameters. The command and the text fragments Celija and dopis1 go to a new
' IzvPreglIzvestai, which receives the command through PostTekRep before Startuvaj is called. The
' form is shown only when EkranPrinter is "E" or "G".
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports pTextBox


Partial Public Class IzvIzvestai

    ''' <summary>
    ''' Besides running the recap procedure, reads the firm's tax number, registration number,
    ''' account and activity code from BazaFirmi and stacks them in Celija, one per line, followed
    ''' by the optional org-unit line.
    ''' </summary>
    Public Shared Sub RekapObrazecPPOPJ(ByVal EkranPrinter As String, ByVal Firma As Integer, ByVal GodMes As String, ByVal OrgEd As String, ByVal ImeOrgEd As String)
        Dim cmdPrv As New SqlCommand
        Dim rep As IzvPreglIzvestai
        Dim Greska As Greski
        Dim CrRept As String = "plRekapDanPridSR"
        Dim StorProc As String = "pl_Rekapitular_DanPridSR"
        Dim Naslov As String = "PORESKA PRIJAVA O OBRACUNATOM I PLACENOM POREZU NA ZARADE"
        Dim Celija As String = ""
        Dim dopis1 As String = ""
        Dim BazaF As New BazaFirmi
        Dim PIB As String, MatBr As String, Smetka As String, SifraDetal As String

        ' A zero firm code shows the "VnFirma" message and returns before any lookup or query, so
        ' everything below can rely on Firma being nonzero.
        If Firma = 0 Then Msg.Por("VnFirma") : Exit Sub
        ' The four values are assigned only when Podigni returns True. Otherwise they stay
        ' Nothing, and VB string concatenation then prints each label with nothing after it.
        If BazaF.Podigni(Konv.ObjVoStr(Firma), PodigniOpcii.Postoecki, Greska) Then PIB = BazaF.Danocen : MatBr = BazaF.Mat_Br : Smetka = BazaF.Smetka : SifraDetal = BazaF.Dejnost
        ' Celija grows by one line per value, each ended by vbCrLf. For example, PIB "123" adds
        ' "PIB: 123" plus a line break, and the next label starts on a new line.
        Celija = Celija & "PIB: " & PIB & vbCrLf
        Celija = Celija & "Mati~ni broj: " & MatBr & vbCrLf
        Celija = Celija & "Ra~un isplatioca: " & Smetka & vbCrLf
        Celija = Celija & "Sifra detalnosti ispl: " & SifraDetal & vbCrLf

        ' The visible label uses the name ImeOrgEd, while the query filter below uses the code
        ' OrgEd. The label appears only when the code is nonempty, so a name passed without a code
        ' is ignored.
        If OrgEd <> "" Then Celija = Celija & "za org. ed " & ImeOrgEd & vbCrLf

        If TekParam.Drzava = "SR" Then
            CrRept = "plRekapDanPridSR"
            StorProc = "pl_Rekapitular_DanPridSR"
            Naslov = "PORESKA PRIJAVA O OBRACUNATOM I PLACENOM POREZU NA ZARADE"
        End If
        ' Only StorProc is set as CommandText and executed. The report name CrRept is passed
        ' separately.
        With cmdPrv
            .Connection = cn : .CommandTimeout = TekOpc.TimeOutGolem : .CommandType = CommandType.StoredProcedure : .Parameters.Clear()
            .CommandText = StorProc
            ' Because of the early exit for zero, @Sifra_Firma always receives the converted
            ' integer here.
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = 0, DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@GodMes", GodMes))
            ' An empty org-unit code is sent as DBNull, so the procedure gets SQL NULL rather than
            ' an empty string.
            .Parameters.Add(New SqlParameter("@OrgEd", IIf(OrgEd = "", DBNull.Value, OrgEd)))
        End With

        ' The constructor receives the report name, procedure name, title and both text fragments.
        ' The command is fully built before PostTekRep hands it over, and Startuvaj runs after
        ' that.
        rep = New IzvPreglIzvestai(CrRept, StorProc, Naslov, Celija, dopis1, EkranPrinter)
        rep.Text = Naslov
        rep.OutPutNa = EkranPrinter
        rep.PostTekRep(cmdPrv)
        rep.Startuvaj()
        ' For any other EkranPrinter value, Startuvaj still runs but the form is not shown.
        If EkranPrinter = "E" Or EkranPrinter = "G" Then rep.Show()
    End Sub
    ''' <summary>
    ''' Specification attached to the PP-OPJ filing. The report CrRept and the procedure StorProc
    ''' share one name.
    ''' </summary>
    Public Shared Sub SpecPPOPJ(ByVal EkranPrinter As String, ByVal Firma As Integer, ByVal GodMes As String, ByVal OrgEd As String, ByVal ImeOrgEd As String)
        Dim cmdPrv As New SqlCommand
        Dim rep As IzvPreglIzvestai
        Dim CrRept As String = "pl_Spec_PPOPJ"
        Dim StorProc As String = "pl_Spec_PPOPJ"
        Dim Naslov As String = "SPECIFIKACIJA UZ PORESKU PRIJAVU PP-OPJ"
        Dim Celija As String = ""
        Dim dopis1 As String = ""

        ' Same firm guard as the recap. No firm details are looked up here, so Celija holds at
        ' most the org-unit line.
        If Firma = 0 Then Msg.Por("VnFirma") : Exit Sub

        ' With an empty OrgEd, Celija stays empty and is passed to the report as "".
        If OrgEd <> "" Then Celija = Celija & "za org. ed " & ImeOrgEd & vbCrLf

        With cmdPrv
            .Connection = cn : .CommandTimeout = TekOpc.TimeOutGolem : .CommandType = CommandType.StoredProcedure : .Parameters.Clear()
            .CommandText = StorProc
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = 0, DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@GodMes", GodMes))
            .Parameters.Add(New SqlParameter("@OrgEd", IIf(OrgEd = "", DBNull.Value, OrgEd)))
        End With

        rep = New IzvPreglIzvestai(CrRept, StorProc, Naslov, Celija, dopis1, EkranPrinter)
        rep.Text = Naslov
        rep.OutPutNa = EkranPrinter
        rep.PostTekRep(cmdPrv)
        rep.Startuvaj()
        If EkranPrinter = "E" Or EkranPrinter = "G" Then rep.Show()
    End Sub
    ''' <summary>
    ''' Follows the same steps as SpecPPOPJ for the PP-OD specification. The report name and the
    ''' procedure name again coincide, and Celija holds at most the org-unit line.
    ''' </summary>
    Public Shared Sub SpecPPOD(ByVal EkranPrinter As String, ByVal Firma As Integer, ByVal GodMes As String, ByVal OrgEd As String, ByVal ImeOrgEd As String)
        Dim cmdPrv As New SqlCommand
        Dim rep As IzvPreglIzvestai
        Dim CrRept As String = "pl_Spec_PPOD"
        Dim StorProc As String = "pl_Spec_PPOD"
        Dim Naslov As String = "SPECIFIKACIJA UZ PORESKU PRIJAVU PP-OD"
        Dim Celija As String = ""
        Dim dopis1 As String = ""

        ' The firm guard returns before the command is built, so a zero firm never reaches
        ' pl_Spec_PPOD.
        If Firma = 0 Then Msg.Por("VnFirma") : Exit Sub

        If OrgEd <> "" Then Celija = Celija & "za org. ed " & ImeOrgEd & vbCrLf

        With cmdPrv
            .Connection = cn : .CommandTimeout = TekOpc.TimeOutGolem : .CommandType = CommandType.StoredProcedure : .Parameters.Clear()
            .CommandText = StorProc
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = 0, DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@GodMes", GodMes))
            .Parameters.Add(New SqlParameter("@OrgEd", IIf(OrgEd = "", DBNull.Value, OrgEd)))
        End With

        rep = New IzvPreglIzvestai(CrRept, StorProc, Naslov, Celija, dopis1, EkranPrinter)
        rep.Text = Naslov
        rep.OutPutNa = EkranPrinter
        rep.PostTekRep(cmdPrv)
        rep.Startuvaj()
        If EkranPrinter = "E" Or EkranPrinter = "G" Then rep.Show()
    End Sub
    ''' <summary>
    ''' Takes the firm, employee and org-unit codes as strings, and each empty one becomes DBNull,
    ''' so any of them can be left out. There is no firm guard here, so an empty Sifra_Firma reaches
    ''' the procedure as NULL.
    ''' </summary>
    Public Shared Sub PreglIsplatnaListaSR(ByVal EkranPrinter As String, ByVal Sifra_Firma As String, ByVal Sifra_Rab As String, ByVal DatDo As String, ByVal OE As String, ByVal Podred As String)
        Dim cmdPrv As New SqlCommand
        Dim rep As IzvPreglIzvestai
        Dim CrRept As String = "plIsplatnaSmetkaSR"
        Dim StorProc As String = "pl_IsplatnaSmetkaSR"
        Dim Naslov As String = "ISPLATNA LISTA"
        Dim Celija As String = ""
        Dim dopis1 As String = ""
        Dim DaliRabot As String = "x"
        If Sifra_Rab <> "" Then DaliRabot = "D"

        With cmdPrv
            .Connection = cn : .CommandTimeout = TekOpc.TimeOutGolem : .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = StorProc
            ' IIf evaluates both of its arguments, so Konv.ObjVoInt is called on the string even
            ' when it is empty. DBNull is the value kept in that case.
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Sifra_Firma = "", DBNull.Value, Konv.ObjVoInt(Sifra_Firma))))
            .Parameters.Add(New SqlParameter("@Sif_Rabot", IIf(Sifra_Rab = "", DBNull.Value, Konv.ObjVoInt(Sifra_Rab))))
            .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(OE = "", DBNull.Value, Konv.ObjVoInt(OE))))
            ' DatDo is passed unchanged, as a string, under the name @GodMes.
            .Parameters.Add(New SqlParameter("@GodMes", DatDo))
        End With

        rep = New IzvPreglIzvestai(CrRept, StorProc, Naslov, Celija, dopis1, EkranPrinter)
        rep.Text = Naslov
        rep.OutPutNa = EkranPrinter
        rep.PostTekRep(cmdPrv)
        rep.Startuvaj()
        If EkranPrinter = "E" Or EkranPrinter = "G" Then rep.Show()
    End Sub
    ''' <summary>
    ''' Builds the same four parameters as the SR payment list. Only the report name, the procedure
    ''' name and the title differ.
    ''' </summary>
    Public Shared Sub PreglIsplatnaListaKS(ByVal EkranPrinter As String, ByVal Sifra_Firma As String, ByVal Sifra_Rab As String, ByVal DatDo As String, ByVal OE As String, ByVal Podred As String)
        Dim cmdPrv As New SqlCommand
        Dim rep As IzvPreglIzvestai
        Dim CrRept As String = "plIsplatnaSmetkaKS"
        Dim StorProc As String = "pl_IsplatnaSmetkaKS"
        Dim Naslov As String = "PAGESAT LISTA"
        Dim Celija As String = ""
        Dim dopis1 As String = ""
        Dim DaliRabot As String = "x"
        If Sifra_Rab <> "" Then DaliRabot = "D"

        With cmdPrv
            .Connection = cn : .CommandTimeout = TekOpc.TimeOutGolem : .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = StorProc
            ' Empty strings again map to DBNull, so leaving the firm, employee or org-unit code
            ' blank sends SQL NULL for that parameter.
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Sifra_Firma = "", DBNull.Value, Konv.ObjVoInt(Sifra_Firma))))
            .Parameters.Add(New SqlParameter("@Sif_Rabot", IIf(Sifra_Rab = "", DBNull.Value, Konv.ObjVoInt(Sifra_Rab))))
            .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(OE = "", DBNull.Value, Konv.ObjVoInt(OE))))
            .Parameters.Add(New SqlParameter("@GodMes", DatDo))
        End With

        rep = New IzvPreglIzvestai(CrRept, StorProc, Naslov, Celija, dopis1, EkranPrinter)
        rep.Text = Naslov
        rep.OutPutNa = EkranPrinter
        rep.PostTekRep(cmdPrv)
        rep.Startuvaj()
        If EkranPrinter = "E" Or EkranPrinter = "G" Then rep.Show()
    End Sub

    ''' <summary>
    ''' Statistical report on income levels. For KS only CrRept and the title change; the executed
    ''' procedure is still StorProc.
    ''' </summary>
    Public Shared Sub VisinaPrim(ByVal EkranPrinter As String, ByVal Firma As Integer, ByVal GodMes As String, ByVal Oe As String, ByVal ImeOe As String)
        Dim cmdPrv As New SqlCommand
        Dim rep As IzvPreglIzvestai
        Dim CrRept As String = "plVisinaPrim"
        Dim StorProc As String = "pl_VisinaPrimanja"
        Dim Naslov As String = "STATISTI^KI PREGLED ZA VISINATA NA PRIMAWATA"
        Dim Celija As String = ""
        Dim dopis1 As String = ""
        ' The country check runs before the firm guard, but it changes only local strings, so an
        ' early exit still leaves no side effects.
        If TekParam.Drzava = "KS" Then
            Naslov = "NDARJE STATISTIKORE E SHUMËS SË TË ARDHURAVE"
            CrRept = "plVisinaPrimKS"
        End If

        ' A zero firm shows the message and exits before the command or form is created.
        If Firma = 0 Then Msg.Por("VnFirma") : Exit Sub

        ' The label depends on ImeOe rather than the code Oe, and it has a leading space and no
        ' trailing line break. For example, ImeOe "Magacin" gives " za Org. Ed. Magacin". If Oe is
        ' set but ImeOe is empty, the filter still applies with no label.
        If ImeOe <> "" Then Celija = Celija & " za Org. Ed. " & ImeOe

        With cmdPrv
            .Connection = cn : .CommandTimeout = TekOpc.TimeOutGolem : .CommandType = CommandType.StoredProcedure : .Parameters.Clear()
            .CommandText = StorProc
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = 0, DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@GodMes", GodMes))
            ' Oe is sent as a string, not converted to an integer, and an empty value becomes
            ' DBNull.
            .Parameters.Add(New SqlParameter("@OrgEd", IIf(Oe = "", DBNull.Value, Oe)))
        End With

        rep = New IzvPreglIzvestai(CrRept, StorProc, Naslov, Celija, dopis1, EkranPrinter)
        rep.Text = Naslov
        rep.OutPutNa = EkranPrinter
        rep.PostTekRep(cmdPrv)
        rep.Startuvaj()
        If EkranPrinter = "E" Or EkranPrinter = "G" Then rep.Show()
    End Sub

    ''' <summary>
    ''' Lists salary payments per taxpayer over a date range. The title and report name can be
    ''' changed three times, in this order: by country, by payment type, and by FormatHronorar. Each
    ''' later change wins.
    ''' </summary>
    Public Shared Sub IsplataObvrZnik(ByVal EkranPrinter As String, ByVal Firma As String, ByVal Sifra_RAb As String, ByVal DatumOd As String, ByVal DatumDo As String, ByVal Sifra_Oe As String, ByVal Vid_Isplata As String, ByVal FormatHronorar As Boolean)
        Dim cmdPrv As New SqlCommand
        Dim rep As IzvPreglIzvestai
        Dim CrRept As String = "plIsplataObvrznik"
        Dim StorProc As String = "pl_IsplataNaObvrznik"
        Dim Naslov As String = "PODATOCI ZA ISPLATATA NA PLATA NA OBVRZNIKOT"
        Dim Celija As String = ""
        Dim dopis1 As String = ""
        If TekParam.Drzava = "KS" Then
            Naslov = "TË DHËNAT PËR PAGESËN E RROGËS PËR TATIMPAGUESIT"
            CrRept = "plIsplataObvrznikKS"
        End If

        ' Here the firm code is a string, so the guard tests for "" instead of 0.
        If Firma = "" Then Msg.Por("VnFirma") : Exit Sub

        If Vid_Isplata <> "" Then
            Dim BazaIsp As New BazaIsplati, greska As Greski
            ' The lookup uses PostoiNepostoi, and the title is replaced only when Podigni returns
            ' True. When it is replaced, this title is used even in KS, so it overrides the KS
            ' title set above. For example, a payment type whose Vid_Isplata is "bonus" produces
            ' "PODATOCI ZA ISPLATA NA BONUS NA OBVRZNIKOT".
            If BazaIsp.Podigni(Vid_Isplata, PodigniOpcii.PostoiNepostoi, greska) Then Naslov = "PODATOCI ZA ISPLATA NA " & BazaIsp.Vid_Isplata.ToUpper & " NA OBVRZNIKOT"
        End If
        ' This runs after the payment-type title, so FormatHronorar always ends with the title
        ' "Potvrda" and the hronorar report. It also overrides the KS report.
        If FormatHronorar Then CrRept = "plIsplObvrHronorar" : Naslov = "Potvrda"

        With cmdPrv
            .Connection = cn : .CommandTimeout = TekOpc.TimeOutGolem : .CommandType = CommandType.StoredProcedure : .Parameters.Clear()
            .CommandText = StorProc
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(Sifra_Oe = "", DBNull.Value, Konv.ObjVoInt(Sifra_Oe))))
            .Parameters.Add(New SqlParameter("@Sif_Rabot", IIf(Sifra_RAb = "", DBNull.Value, Konv.ObjVoInt(Sifra_RAb))))
            ' Both dates are passed as the strings received, with no parsing or range check, so
            ' their format must already match what the procedure accepts.
            .Parameters.Add(New SqlParameter("@Datum_Od", DatumOd))
            .Parameters.Add(New SqlParameter("@Datum_Do", DatumDo))
            ' Unlike the firm, org-unit and employee codes, the payment type is sent as a string
            ' without integer conversion.
            .Parameters.Add(New SqlParameter("@Sif_Isplata", IIf(Vid_Isplata = "", DBNull.Value, Vid_Isplata)))
        End With

        rep = New IzvPreglIzvestai(CrRept, StorProc, Naslov, Celija, dopis1, EkranPrinter)
        rep.Text = Naslov
        rep.OutPutNa = EkranPrinter
        rep.PostTekRep(cmdPrv)
        rep.Startuvaj()
        If EkranPrinter = "E" Or EkranPrinter = "G" Then rep.Show()
    End Sub

    ''' <summary>
    ''' Has no firm guard. The employee range RabOd to RabDo can be left open at either end, because
    ''' an empty bound becomes DBNull.
    ''' </summary>
    Public Shared Sub PreglNenapZadr(ByVal EkranPrinter As String, ByVal Firma As String, ByVal RabOd As String, ByVal RabDo As String, ByVal GodMes As String)
        Dim cmdPrv As New SqlCommand
        Dim rep As IzvPreglIzvestai
        Dim CrRept As String = "plPreglNenapZadr"
        Dim StorProc As String = "pl_PreglNenapZadr"
        Dim Naslov As String = "PREGLED NA NENAPLATENI ZADR[KI"
        Dim Celija As String = ""
        Dim dopis1 As String = ""
        If TekParam.Drzava = "KS" Then
            Naslov = "RISHIKIMI I ZBRITJEVE TË PAZGJIDHURA"
            CrRept = "plPreglNenapZadrKS"
        End If

        ' dopis1 receives the period followed by a line break. This is the only routine in the
        ' class that fills dopis1; every other one passes "".
        dopis1 = GodMes & vbCrLf

        With cmdPrv
            .Connection = cn : .CommandTimeout = TekOpc.TimeOutGolem : .CommandType = CommandType.StoredProcedure : .Parameters.Clear()
            .CommandText = StorProc
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            ' Both range bounds go through Konv.ObjVoInt when nonempty, so they are sent as
            ' integers, not strings.
            .Parameters.Add(New SqlParameter("@Sif_RabotOd", IIf(RabOd = "", DBNull.Value, Konv.ObjVoInt(RabOd))))
            .Parameters.Add(New SqlParameter("@Sif_RabotDo", IIf(RabDo = "", DBNull.Value, Konv.ObjVoInt(RabDo))))
            .Parameters.Add(New SqlParameter("@GodMes", GodMes))
        End With

        rep = New IzvPreglIzvestai(CrRept, StorProc, Naslov, Celija, dopis1, EkranPrinter)
        rep.Text = Naslov
        rep.OutPutNa = EkranPrinter
        rep.PostTekRep(cmdPrv)
        rep.Startuvaj()
        If EkranPrinter = "E" Or EkranPrinter = "G" Then rep.Show()
    End Sub

    ''' <summary>
    ''' The DaliRabot flag does two things: it switches to the per-employee report and it is sent to
    ''' the procedure as a "D"/"N" parameter. The report and the procedure therefore receive
    ''' matching settings.
    ''' </summary>
    Public Shared Sub DanociZaKnizi(ByVal EkranPrinter As String, ByVal Firma As String, ByVal GodMes As String, ByVal orged As String, ByVal imeorged As String, ByVal DaliRabot As Boolean)
        Dim cmdPrv As New SqlCommand
        Dim rep As IzvPreglIzvestai
        Dim CrRept As String = "plDanociZaKnizi"
        Dim StorProc As String = "pl_DanociZaKnizi"
        Dim Naslov As String = "PREGLED NA DANOCI I PRIDONESI ZA KNI@EWE"
        Dim Celija As String = ""
        Dim dopis1 As String = ""
        If TekParam.Drzava = "KS" Then
            CrRept = "plDanociZaKniziKS"
            Naslov = "RISHIKIMI I TAKSAVE DHE POSTIMI"
        End If

        ' The firm guard comes after the KS assignments but before anything is sent, so an empty
        ' firm still produces no query.
        If Firma = "" Then Msg.Por("VnFirma") : Exit Sub
        ' This comes after the KS branch, so with DaliRabot the per-employee report replaces both the
        ' default and the KS name. CommandText still uses StorProc.
        If DaliRabot Then CrRept = "plDanociZaKniziRabot"

        With cmdPrv
            .Connection = cn : .CommandTimeout = TekOpc.TimeOutGolem : .CommandType = CommandType.StoredProcedure : .Parameters.Clear()
            .CommandText = StorProc
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@GodMes", GodMes))
            .Parameters.Add(New SqlParameter("@OrgEd", IIf(orged = "", DBNull.Value, orged)))
            ' The Boolean is mapped to the single-character strings "D" for True and "N" for
            ' False.
            .Parameters.Add(New SqlParameter("@DaliRabot", IIf(DaliRabot, "D", "N")))
        End With

        ' Celija is built after the command here, which changes nothing, because it is read only
        ' by the constructor on the next line.
        If orged <> "" Then Celija = Celija & "za org. ed " & imeorged & vbCrLf
        rep = New IzvPreglIzvestai(CrRept, StorProc, Naslov, Celija, dopis1, EkranPrinter)
        rep.Text = Naslov
        rep.OutPutNa = EkranPrinter
        ' This is the only routine in the class that sets Orientacija, and it is set before
        ' PostTekRep and Startuvaj run.
        rep.Orientacija = "L"
        rep.PostTekRep(cmdPrv)
        rep.Startuvaj()
        If EkranPrinter = "E" Or EkranPrinter = "G" Then rep.Show()
    End Sub
    ''' <summary>
    ''' Statistical report on employee age. The KS variant changes only CrRept and the title.
    ''' </summary>
    Public Shared Sub Vozrast(ByVal EkranPrinter As String, ByVal Firma As Integer, ByVal GodMes As String, ByVal Oe As String, ByVal ImeOe As String)
        Dim cmdPrv As New SqlCommand
        Dim rep As IzvPreglIzvestai
        Dim CrRept As String = "plVozrast"
        Dim StorProc As String = "pl_VozrastVraboteni"
        Dim Naslov As String = "STATISTI^KI PREGLED ZA VOZRASTA NA VRABOTENITE"
        Dim Celija As String = ""
        Dim dopis1 As String = ""
        If TekParam.Drzava = "KS" Then
            CrRept = "plVozrastKS"
            Naslov = "PASQYRE STATISTIKORE TE MOSHES E TE PUNESUARVE"
        End If

        ' The zero-firm check exits before the command is built. The KS strings set above are then
        ' discarded.
        If Firma = 0 Then Msg.Por("VnFirma") : Exit Sub

        ' As in VisinaPrim, the label is keyed on the name ImeOe and carries no trailing line
        ' break.
        If ImeOe <> "" Then Celija = Celija & " za Org. Ed. " & ImeOe

        With cmdPrv
            .Connection = cn : .CommandTimeout = TekOpc.TimeOutGolem : .CommandType = CommandType.StoredProcedure : .Parameters.Clear()
            .CommandText = StorProc
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = 0, DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@GodMes", GodMes))
            ' An empty Oe becomes DBNull; any other value is sent as the string given.
            .Parameters.Add(New SqlParameter("@OrgEd", IIf(Oe = "", DBNull.Value, Oe)))
        End With

        rep = New IzvPreglIzvestai(CrRept, StorProc, Naslov, Celija, dopis1, EkranPrinter)
        rep.Text = Naslov
        rep.OutPutNa = EkranPrinter
        rep.PostTekRep(cmdPrv)
        rep.Startuvaj()
        If EkranPrinter = "E" Or EkranPrinter = "G" Then rep.Show()
    End Sub
    ''' <summary>
    ''' Statistical report on employee education. It follows the same pattern as Vozrast, and KS
    ''' changes only the report name and the title, while pl_ObrazovanieVraboteni is always the
    ''' procedure executed.
    ''' </summary>
    Public Shared Sub Obrazovanie(ByVal EkranPrinter As String, ByVal Firma As Integer, ByVal GodMes As String, ByVal Oe As String, ByVal ImeOe As String)
        Dim cmdPrv As New SqlCommand
        Dim rep As IzvPreglIzvestai
        Dim CrRept As String = "plObrazovanie"
        Dim StorProc As String = "pl_ObrazovanieVraboteni"
        Dim Naslov As String = "STATISTI^KI PREGLED ZA OBRAZOVANIETO NA VRABOTENITE"
        Dim Celija As String = ""
        Dim dopis1 As String = ""
        If TekParam.Drzava = "KS" Then
            CrRept = "plObrazovanieKS"
            Naslov = "PASQYRE STATISTIKORE TE PUNETOREVE TE ARSIMIT"
        End If

        ' Returns after the message when no firm is selected, so no form is created.
        If Firma = 0 Then Msg.Por("VnFirma") : Exit Sub

        ' Adds the org-unit label only when a name is supplied, even if Oe itself is nonempty.
        If ImeOe <> "" Then Celija = Celija & " za Org. Ed. " & ImeOe

        With cmdPrv
            .Connection = cn : .CommandTimeout = TekOpc.TimeOutGolem : .CommandType = CommandType.StoredProcedure : .Parameters.Clear()
            .CommandText = StorProc
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = 0, DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@GodMes", GodMes))
            .Parameters.Add(New SqlParameter("@OrgEd", IIf(Oe = "", DBNull.Value, Oe)))
        End With

        rep = New IzvPreglIzvestai(CrRept, StorProc, Naslov, Celija, dopis1, EkranPrinter)
        rep.Text = Naslov
        rep.OutPutNa = EkranPrinter
        rep.PostTekRep(cmdPrv)
        rep.Startuvaj()
        If EkranPrinter = "E" Or EkranPrinter = "G" Then rep.Show()
    End Sub

End Class
