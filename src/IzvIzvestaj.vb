' Launches payroll and personnel reports, with one shared method per report. Each method picks a
' layout name, a stored procedure name and a title, and switches the layout and title when
' TekParam.Drzava is "KS". It then builds the header lines ImeFirma and Pod and fills a
' stored-procedure SqlCommand on the shared connection cn, sending empty filter strings as DBNull.
' The command goes to a new IzvPreglIzvestai through PostTekRep before Startuvaj is called. The
' form is shown only when EkranPrinter is "E" or "G".
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class IzvIzvestai

    ''' <summary>
    ''' Takes one optional worker code. ImeFirma and Pod stay empty, so the report gets no extra
    ''' header lines.
    ''' </summary>
    Public Shared Sub PrijavaOdjavaFZO(ByVal EkranPrinter As String, ByVal Sifra_Rab As String)
        Dim cmd As New SqlCommand
        Dim ImeSP As String = "plPrijavaOdjavaFZO"
        Dim ImeSPBaza As String = "pl_PrijavaOdjavaFZO"
        Dim ImeIzvestaj As String = "PRIJAVA/ODJAVA/PROMENA (ZO-1)"
        Dim ImeFirma As String = ""
        Dim Pod As String = ""

        ' For "KS" only the layout and the title change; ImeSPBaza keeps the same stored procedure
        ' for both countries.
        If TekParam.Drzava = "KS" Then
            ImeSP = "plPrijavaOdjavaFZOKS"
            ImeIzvestaj = "APPLICATION/LOGOUT/NDRYSHIM (Z0-1)"
        End If

        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = ImeSPBaza
            ' IIf evaluates both of its arguments, so Konv.ObjVoInt runs even for an empty code,
            ' and its result is then dropped in favour of DBNull.
            .Parameters.Add(New SqlParameter("@Sifra_Rab", IIf(Sifra_Rab = "", DBNull.Value, Konv.ObjVoInt(Sifra_Rab))))
        End With

        ' The layout name, procedure name, title, header lines and output target all go to the
        ' constructor; Text and OutPutNa are then set again on the form.
        Dim izv As New IzvPreglIzvestai(ImeSP, ImeSPBaza, ImeIzvestaj, ImeFirma, Pod, EkranPrinter)
        izv.Text = ImeIzvestaj
        izv.OutPutNa = EkranPrinter
        ' The command must be handed over through PostTekRep before Startuvaj, because Startuvaj
        ' receives no command of its own.
        izv.PostTekRep(cmd)
        izv.Startuvaj()

        ' For any other EkranPrinter value the report is started but no form is shown here.
        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            izv.Show()
        End If

    End Sub


    ''' <summary>
    ''' Every range bound (firm, worker from/to, org unit from/to) is optional and becomes DBNull
    ''' when empty, while both dates are required.
    ''' </summary>
    Public Shared Sub Prekuvremeno(ByVal EkranPrinter As String, ByVal Firma As String, ByVal RabOd As String, ByVal RabDo As String, ByVal DatOd As String, ByVal DatDo As String, ByVal OrgEdOd As String, ByVal OrgEdDo As String, ByVal Sati As Integer)
        Dim cmd As New SqlCommand
        Dim ImeSP As String = "plEvPrekuvremeni"
        Dim ImeSPBaza As String = "pl_EvPrekuvremeni"
        Dim ImeIzvestaj As String = "EVIDENCIJA NA PREKUVREMENA RABOTA"
        Dim ImeFirma As String = ""
        Dim Pod As String = ""

        If TekParam.Drzava = "KS" Then
            ImeSP = "plEvPrekuvremeniKS"
            ImeIzvestaj = "TE DHENAT JASHTE ORARIT"
        End If

        ' When the firm is found, ImeFirma becomes the code, a space, the firm name and a newline.
        ' If the lookup fails, the line stays empty and the report still runs, because gr is never
        ' examined.
        If Firma <> "" Then
            Dim Fir As New BazaFirmi
            Dim gr As Greski
            If Fir.Podigni(Firma, PodigniOpcii.Postoecki, gr) Then
                ImeFirma = Firma + " " + Fir.ImeFirma + vbNewLine
            End If
        End If

        ' The dates are parsed with Convert.ToDateTime and written day-first, so a DatOd parsed as
        ' the fifth of March prints as 05/03/ followed by the four-digit year. A string that
        ' cannot be parsed throws here, before any command is built.
        Pod = "od " & Format(System.Convert.ToDateTime(DatOd), "dd/MM/yyyy") & " do " & Format(System.Convert.ToDateTime(DatDo), "dd/MM/yyyy") & vbNewLine

        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = ImeSPBaza
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@Sifra_Rab_Od", IIf(RabOd = "", DBNull.Value, Konv.ObjVoInt(RabOd))))
            .Parameters.Add(New SqlParameter("@Sifra_Rab_Do", IIf(RabDo = "", DBNull.Value, Konv.ObjVoInt(RabDo))))
            .Parameters.Add(New SqlParameter("@Sifra_Oe_Od", IIf(OrgEdOd = "", DBNull.Value, Konv.ObjVoInt(OrgEdOd))))
            .Parameters.Add(New SqlParameter("@Sifra_Oe_Do", IIf(OrgEdDo = "", DBNull.Value, Konv.ObjVoInt(OrgEdDo))))
            ' The procedure receives dates converted by Konv.ObjVoDate, not the values parsed
            ' above for the header.
            .Parameters.Add(New SqlParameter("@Datum_Od", Konv.ObjVoDate(DatOd)))
            .Parameters.Add(New SqlParameter("@Datum_Do", Konv.ObjVoDate(DatDo)))
        End With

        Dim izv As New IzvPreglIzvestai(ImeSP, ImeSPBaza, ImeIzvestaj, ImeFirma, Pod, EkranPrinter)
        izv.Text = ImeIzvestaj
        izv.OutPutNa = EkranPrinter
        izv.PostTekRep(cmd)
        izv.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            izv.Show()
        End If
    End Sub

    ''' <summary>
    ''' Reports hours per month for one GodMes value. The layout name differs from the stored
    ''' procedure, which is pl_AktRabotGodMes.
    ''' </summary>
    Public Shared Sub PreglAktRabotniciPoMeseciZaBlankoListi(ByVal EkranPrinter As String, ByVal Sifra_Firma As String, ByVal Sifra_Oe As String, ByVal GodMes As String, ByVal Podred As String)
        Dim cmd As New SqlCommand
        Dim ImeSP As String = "plAktRabotGodMesBlankoListi"
        Dim ImeSPBaza As String = "pl_AktRabotGodMes"
        Dim ImeIzvestaj As String = "PREGLED NA OSTVARENI SATI"
        Dim ImeFirma As String = ""
        Dim Pod As String = ""

        If TekParam.Drzava = "KS" Then
            ImeSP = "plAktRabotGodMesBlankoListiKS"
            ImeIzvestaj = "SHQYRTIM PERFUNDUAR MASAT E"
        End If


        ' The header language follows the same "KS" check, and GodMes is printed exactly as
        ' passed.
        If TekParam.Drzava = "KS" Then
            Pod = ("për muaj: " & GodMes)
        Else
            Pod = ("za mesec: " & GodMes)
        End If

        ' Here ImeFirma holds the org unit code and no name, since no lookup is made.
        If Sifra_Oe <> "" Then
            ImeFirma = ("za organizaciona edinica: " & Sifra_Oe & " " + vbNewLine)
        End If

        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = ImeSPBaza
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Sifra_Firma = "", DBNull.Value, Konv.ObjVoInt(Sifra_Firma))))
            ' Unlike the other methods, the org unit code is sent as a string rather than through
            ' Konv.ObjVoInt. GodMes and Podred are sent unchanged, so an empty value arrives as an
            ' empty string, not DBNull.
            .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(Sifra_Oe = "", DBNull.Value, Sifra_Oe)))
            .Parameters.Add(New SqlParameter("@GodMes", GodMes))
            .Parameters.Add(New SqlParameter("@Podred", Podred))
        End With

        Dim izv As New IzvPreglIzvestai(ImeSP, ImeSPBaza, ImeIzvestaj, ImeFirma, Pod, EkranPrinter)
        izv.Text = ImeIzvestaj
        izv.OutPutNa = EkranPrinter
        izv.PostTekRep(cmd)
        izv.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            izv.Show()
        End If
    End Sub

    ''' <summary>
    ''' Tip selects the variant: "P" selects the transport list, "N" the base net pay list, and any
    ''' other value, including "B", keeps the voucher list.
    ''' </summary>
    Public Shared Sub SpisokBonoviPrevoz(ByVal EkranPrinter As String, ByVal Firma As String, ByVal GodMes As String, ByVal Tip As String)
        Dim cmd As New SqlCommand
        Dim ImeSP As String = "plSpisokPrevozBonovi"
        Dim ImeSPBaza As String = "pl_SpisokBonoviPrevoz"
        Dim ImeIzvestaj As String = "SPISOK ZA BONOVI"
        Dim ImeFirma As String = ""
        Dim Pod As String = ""

        If TekParam.Drzava = "KS" Then
            ImeSP = "plSpisokPrevozBonoviKS"
            ImeIzvestaj = "LISTE PER KUPONAT"
        End If

        ' A firm is required. With an empty Firma, Msg.Por("VnFirma") runs and the method returns
        ' before any command exists, so the later checks on Firma always take the non-empty
        ' branch.
        If Firma = "" Then Msg.Por("VnFirma") : Exit Sub

        ' The Tip checks come after the "KS" switch and override it: for "P" or "N" the layout and
        ' title are replaced whatever the country.
        If Tip = "P" Then
            ImeSP = "plSpisokPrevozBonoviP"
            ImeIzvestaj = "SPISOK ZA PREVOZ"
        End If

        ' Only "N" also replaces the stored procedure. The same two parameters are then sent to
        ' pl_IzvOsnPlata.
        If Tip = "N" Then
            ImeSP = "plIzvOsnPlata"
            ImeSPBaza = "pl_IzvOsnPlata"
            ImeIzvestaj = "SPISOK ZA OSNOVNA NETO PLATA"
            ' Pod is still empty at this point, so the header reads "Za mesec:" directly followed
            ' by GodMes.
            Pod = Pod & "Za mesec:" & GodMes
        End If

        If Firma <> "" Then
            Dim Fir As New BazaFirmi
            Dim gr As Greski
            If Fir.Podigni(Firma, PodigniOpcii.Postoecki, gr) Then
                ImeFirma = "Firma:" + Firma + " " + Fir.ImeFirma + vbNewLine
            End If
        End If

        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = ImeSPBaza
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@GodMes", GodMes))
        End With

        Dim izv As New IzvPreglIzvestai(ImeSP, ImeSPBaza, ImeIzvestaj, ImeFirma, Pod, EkranPrinter)
        izv.Text = ImeIzvestaj
        izv.OutPutNa = EkranPrinter
        izv.PostTekRep(cmd)
        ' Startuvaj receives "B" or "P" for those Tip values; "N" and any other value use the call
        ' without an argument.
        If Tip = "B" Then
            izv.Startuvaj("B")
        ElseIf Tip = "P" Then
            izv.Startuvaj("P")
        Else
            izv.Startuvaj()
        End If


        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            izv.Show()
        End If

    End Sub

    ''' <summary>
    ''' Reuses the overtime layout plEvPrekuvremeni but fills it from pl_IzvZadocnetiVraboteni, with
    ''' the same filters as Prekuvremeno plus a lateness time.
    ''' </summary>
    Public Shared Sub Izvzadocneti(ByVal EkranPrinter As String, ByVal Firma As String, ByVal RabOd As String, ByVal RabDo As String, ByVal DatOd As String, ByVal DatDo As String, ByVal OrgEdOd As String, ByVal OrgEdDo As String, ByVal Sati As Integer)
        Dim cmd As New SqlCommand
        Dim ImeSP As String = "plEvPrekuvremeni"
        Dim ImeSPBaza As String = "pl_IzvZadocnetiVraboteni"
        Dim ImeIzvestaj As String = "IZVE[TAJ ZA ZADOCNETI RABOTNICI"
        Dim ImeFirma As String = ""
        Dim Pod As String = ""
        Dim vreme As String = ""

        If TekParam.Drzava = "KS" Then
            ImeSP = "plEvPrekuvremeniKS"
            ImeIzvestaj = "RAPORTI PER PUNETORET E VONA"
        End If

        If Firma <> "" Then
            Dim Fir As New BazaFirmi
            Dim gr As Greski
            If Fir.Podigni(Firma, PodigniOpcii.Postoecki, gr) Then
                ImeFirma = Firma + " " + Fir.ImeFirma + vbNewLine
            End If
        End If
        Pod = "od " & Format(System.Convert.ToDateTime(DatOd), "dd/MM/yyyy") & " do " & Format(System.Convert.ToDateTime(DatDo), "dd/MM/yyyy") & vbNewLine
        ' The lateness time comes from TekParam.ZemiStr("CasDocni"). The same string is appended
        ' to the header and sent to the procedure, so both always show the same value.
        vreme = TekParam.ZemiStr("CasDocni")
        Pod = Pod & "Cas na docnenje:" & vreme

        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = ImeSPBaza
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@Sifra_Rab_Od", IIf(RabOd = "", DBNull.Value, Konv.ObjVoInt(RabOd))))
            .Parameters.Add(New SqlParameter("@Sifra_Rab_Do", IIf(RabDo = "", DBNull.Value, Konv.ObjVoInt(RabDo))))
            .Parameters.Add(New SqlParameter("@Sifra_Oe_Od", IIf(OrgEdOd = "", DBNull.Value, Konv.ObjVoInt(OrgEdOd))))
            .Parameters.Add(New SqlParameter("@Sifra_Oe_Do", IIf(OrgEdDo = "", DBNull.Value, Konv.ObjVoInt(OrgEdDo))))
            .Parameters.Add(New SqlParameter("@Datum_Od", Konv.ObjVoDate(DatOd)))
            .Parameters.Add(New SqlParameter("@Datum_Do", Konv.ObjVoDate(DatDo)))
            ' The time is passed as a string, without conversion.
            .Parameters.Add(New SqlParameter("Vreme", vreme))
        End With

        Dim izv As New IzvPreglIzvestai(ImeSP, ImeSPBaza, ImeIzvestaj, ImeFirma, Pod, EkranPrinter)
        izv.Text = ImeIzvestaj
        izv.OutPutNa = EkranPrinter
        izv.PostTekRep(cmd)
        izv.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            izv.Show()
        End If
    End Sub

    ''' <summary>
    ''' Firma is an Integer here, and 0 means no firm was given.
    ''' </summary>
    Public Shared Sub PreglPecResvrab(ByVal EkranPrinter As String, ByVal Firma As Integer, ByVal DatOd As String, ByVal DatDo As String, ByVal OeOd As String, ByVal OeDo As String, ByVal RabOd As String, ByVal RabDo As String)
        Dim cmd As New SqlCommand
        Dim ImeSP As String = "plPecResenieOdm"
        Dim ImeSPBaza As String = "pl_PecResenijavrab"
        Dim ImeIzvestaj As String = "PE^ATEWE NA RE[ENIJA ZA VRABOTENI"
        Dim ImeFirma As String = ""
        Dim Pod As String = ""

        ' Because a zero firm returns here, the IIf on @Sifra_Firma below always sends the
        ' converted code.
        If Firma = 0 Then Msg.Por("VnFirma") : Exit Sub

        ' The org unit header is built in two parts. With both bounds found it reads "Za Org. Ed.
        ' od" plus the first name and a newline, then " do" plus the second name and a newline. If
        ' only OeDo resolves, the text starts with " do".
        If OeOd <> "" Then
            Dim EdOd As New BazaOrgEd
            Dim gr As Greski
            If EdOd.Podigni(OeOd, PodigniOpcii.Postoecki, gr) Then
                ImeFirma = "Za Org. Ed. od " + EdOd.ImeOE + vbNewLine
            End If
        End If

        If OeDo <> "" Then
            Dim EdDo As New BazaOrgEd
            Dim gr As Greski
            If EdDo.Podigni(OeDo, PodigniOpcii.Postoecki, gr) Then
                ImeFirma = ImeFirma + " do " + EdDo.ImeOE + vbNewLine
            End If
        End If

        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = ImeSPBaza
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = 0, DBNull.Value, Konv.ObjVoInt(Firma))))
            ' These parameter names (@DatumOd, @Sif_RabotOd) differ from the other methods and
            ' must match pl_PecResenijavrab.
            .Parameters.Add(New SqlParameter("@DatumOd", Konv.ObjVoDate(DatOd)))
            .Parameters.Add(New SqlParameter("@DatumDo", Konv.ObjVoDate(DatDo)))
            .Parameters.Add(New SqlParameter("@Sifra_OeOd", IIf(OeOd = "", DBNull.Value, Konv.ObjVoInt(OeOd))))
            .Parameters.Add(New SqlParameter("@Sifra_OeDo", IIf(OeDo = "", DBNull.Value, Konv.ObjVoInt(OeDo))))
            .Parameters.Add(New SqlParameter("@Sif_RabotOd", IIf(RabOd = "", DBNull.Value, Konv.ObjVoInt(RabOd))))
            .Parameters.Add(New SqlParameter("@Sif_RabotDo", IIf(RabDo = "", DBNull.Value, Konv.ObjVoInt(RabDo))))
        End With

        Dim izv As New IzvPreglIzvestai(ImeSP, ImeSPBaza, ImeIzvestaj, ImeFirma, Pod, EkranPrinter)
        izv.Text = ImeIzvestaj
        izv.OutPutNa = EkranPrinter
        izv.PostTekRep(cmd)
        izv.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            izv.Show()
        End If

    End Sub

    ''' <summary>
    ''' Lists sick-leave totals over a month range for a firm, optionally narrowed to one org unit
    ''' and an earnings filter.
    ''' </summary>
    Public Shared Sub PreglTopListaBoled(ByVal EkranPrinter As String, ByVal Firma As String, ByVal GodMesOd As String, ByVal Oe As String, ByVal Zarabotki As String, ByVal GodMesDo As String)
        Dim cmd As New SqlCommand
        Dim ImeSP As String = "plSpisokOdredeniZarab"
        Dim ImeSPBaza As String = "pl_TopListaBoled"
        Dim ImeIzvestaj As String = "TOP LISTA NA BOLEDUVAWA"
        Dim ImeFirma As String = ""
        Dim Pod As String = ""
        Dim Fir As New BazaFirmi
        Dim EO As BazaOrgEd
        Dim gr As Greski
        ' The firm lookup runs before the empty-firm check, so Podigni is called even with an
        ' empty Firma just before the method returns.
        If Fir.Podigni(Firma, PodigniOpcii.Postoecki, gr) Then
            ImeFirma = Firma + " " + Fir.ImeFirma + vbNewLine
        End If
        ' The period is the two month values joined by a hyphen, exactly as given.
        Pod = Pod + "Period: " + GodMesOd + "-" + GodMesDo
        If Firma = "" Then Msg.Por("VnFirma") : Exit Sub
        ' When the org unit is found, its line replaces the firm line instead of being added to
        ' it. The same gr variable serves both lookups.
        If Oe <> "" Then
            EO = New BazaOrgEd
            If EO.Podigni(Oe, PodigniOpcii.Postoecki, gr) Then
                ImeFirma = "za organizaciona edinica: " + Oe + " " + EO.ImeOE + vbNewLine
            End If
        End If

        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = ImeSPBaza
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@GodMesOd", GodMesOd))
            .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(Oe = "", DBNull.Value, Konv.ObjVoInt(Oe))))
            ' Zarabotki is sent as an unconverted string, or as DBNull when empty.
            .Parameters.Add(New SqlParameter("@Zarabotki", IIf(Zarabotki = "", DBNull.Value, Zarabotki)))
            .Parameters.Add(New SqlParameter("@GodMesDo", GodMesDo))
        End With

        Dim izv As New IzvPreglIzvestai(ImeSP, ImeSPBaza, ImeIzvestaj, ImeFirma, Pod, EkranPrinter)
        izv.Text = ImeIzvestaj
        izv.OutPutNa = EkranPrinter
        izv.PostTekRep(cmd)
        izv.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            izv.Show()
        End If
    End Sub

    ''' <summary>
    ''' The command carries only the firm and the month range; OrgEd shapes only the header line.
    ''' </summary>
    Public Shared Sub PreglProsBrVrab(ByVal EkranPrinter As String, ByVal Firma As String, ByVal DatumOd As String, ByVal DatumDo As String, ByVal OrgEd As String)
        Dim cmd As New SqlCommand
        Dim ImeSP As String = "plProsBrVrab"
        Dim ImeSPBaza As String = "pl_ProsBrVrab"
        Dim ImeIzvestaj As String = "PROS. BROJ NA VRABOTENI"
        Dim ImeFirma As String = ""
        Dim Pod As String = ""

        If Firma = "" Then Msg.Por("VnFirma") : Exit Sub

        If OrgEd <> "" Then
            Dim ED As New BazaOrgEd
            Dim gr As Greski
            If ED.Podigni(OrgEd, PodigniOpcii.Postoecki, gr) Then
                ImeFirma = "za organizaciona edinica: " + OrgEd + " " + ED.ImeOE + vbNewLine
            End If
        End If


        ' The month bounds appear in the header and in the parameters exactly as given.
        Pod = "od mesec: " & (DatumOd) & " do mesec: " & (DatumDo)

        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = ImeSPBaza
            ' A Firma of only spaces passes the earlier empty check, and Trim turns it into DBNull
            ' here.
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma.Trim = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@GodMes_Od", DatumOd))
            .Parameters.Add(New SqlParameter("@GodMes_Do", DatumDo))
        End With

        Dim izv As New IzvPreglIzvestai(ImeSP, ImeSPBaza, ImeIzvestaj, ImeFirma, Pod, EkranPrinter)
        izv.Text = ImeIzvestaj
        izv.OutPutNa = EkranPrinter
        ' This is the only method that sets Orientacija; it is set before PostTekRep and
        ' Startuvaj.
        izv.Orientacija = "P"
        izv.PostTekRep(cmd)
        izv.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            izv.Show()
        End If
    End Sub


End Class

Public Class IzvMater
    Public Shared Sub SumPrTipDok(ByVal EkranPrinter As String, ByVal OrgEd As String, ByVal KoiOE As String, ByVal DatOd As String, ByVal DatDo As String, ByVal PoKojDatum As String, ByVal Oper As String, ByVal MatDok As DaNe, ByVal FinDok As DaNe)

    End Sub
End Class
