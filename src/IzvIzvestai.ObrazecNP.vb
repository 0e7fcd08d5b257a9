' Builds and launches a set of payroll and personnel reports, each from a stored procedure bound
' to a Crystal report layout. Every method follows the same pattern: pick the report file,
' procedure and title, and switch them when TekParam.Drzava is "KS" or "SR". It then collects
' optional filter or header text and fills a SqlCommand on the shared connection cn, with empty
' inputs sent as DBNull. Finally it hands everything to an IzvPreglIzvestai in a fixed order:
' construct, set Text, OutPutNa and any orientation, PostTekRep, then Startuvaj. The NP form
' methods also look up worker, firm and municipality records through Podigni, pass them as header
' values via ObrazecNp1, and show the window only for the "E" and "G" output codes.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Partial Public Class IzvIzvestai

    ''' <summary>
    ''' Runs the pl_ClenSemejstvo procedure through the plClenSemejstvo layout, or its KS or SR
    ''' variant. It filters by firm, worker, organisational unit, the Pol code and an upper age, and
    ''' turns the chosen filters into header lines.
    ''' </summary>
    Public Shared Sub PreglClenSemejstvo(ByVal EkranPrinter As String _
                        , ByVal Firma As String _
                        , ByVal Rabot As String _
                        , ByVal OrgEd As String _
                        , ByVal Pol As String _
                        , ByVal GodiniDo As Integer)

        Dim sReportFile As String, sProcedure As String, sNaslov As String, sPodnaslov As String
        Dim sRegion As String, sFirma As String
        Dim cmdProc As New SqlClient.SqlCommand, Rap As IzvPreglIzvestai
        Dim stPodnasl As String, stRegion As String
        Dim Gr As Greski
        Dim sPartner As String

        sReportFile = "plClenSemejstvo"
        sProcedure = "pl_ClenSemejstvo"
        stPodnasl = "^LENOVI NA SEMEJSTVO"
        ' sFirma and stRegion start empty and collect vbCrLf-terminated header lines. They are
        ' passed to the IzvPreglIzvestai constructor, so anything appended after that call would
        ' not reach the report.
        sFirma = ""
        stRegion = ""

        ' The KS and SR checks are independent Ifs that each override both the layout name and the
        ' title. Any other Drzava value keeps the defaults set just above.
        If TekParam.Drzava = "KS" Then
            stPodnasl = "ANËTARËT E FAMILJES"
            sReportFile = "plClenSemejstvoKS"
        End If

        If TekParam.Drzava = "SR" Then
            sReportFile = "plClenSemejstvoSR"
            stPodnasl = "Članovi porodice"
        End If

        If OrgEd <> "" Then
            Dim TabOE As New BazaOrgEd
            ' The unit's name is read only to build the header line. If Podigni returns False, the
            ' header omits the unit, but OrgEd is still sent to the procedure as a filter.
            If TabOE.Podigni(OrgEd, PodigniOpcii.Postoecki, Gr) Then
                sFirma = sFirma & "za org.edinica: " & OrgEd & " " & TabOE.ImeOE & vbCrLf
            End If
        End If

        If Pol <> "" Then
            ' Normalises the incoming code to either "M" or "@" before it is used in the header
            ' and as @Pol. "m" and "M" become "M"; "z", "Z", "`" and "@" become "@". Any other
            ' non-empty value, for example "x", also becomes "M", so an unexpected letter still
            ' filters on "M" rather than failing.
            Select Case Pol
                Case "m"
                    Pol = "M"
                Case "z"
                    Pol = "@"
                Case "Z"
                    Pol = "@"
                Case "`"
                    Pol = "@"
                Case "@"
                    Pol = "@"
                Case "M"
                    Pol = "M"
                Case Else
                    Pol = "M"
            End Select
            ' After the Select, Pol is always "M" or "@", so exactly one of these header lines is
            ' appended whenever Pol was non-empty.
            If Pol = "M" Then
                stRegion = stRegion & "pol ma{ki" & vbCrLf
            ElseIf Pol = "@" Then
                stRegion = stRegion & "pol `enski" & vbCrLf
            End If
        End If

        ' Zero or negative ages add no header line. With GodiniDo = 30, the appended line is
        ' "vozrast do: 30 godini" followed by vbCrLf.
        If GodiniDo > 0 Then
            stRegion = stRegion & "vozrast do: " + Konv.ObjVoStr(GodiniDo) & " godini" & vbCrLf
        End If

        With cmdProc
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            ' The command is freshly created, so Clear only guarantees that the parameter list
            ' holds exactly the parameters added below.
            .Parameters.Clear()
            .CommandText = sProcedure

            ' With Option Strict Off, IIf returns Object, so the parameter value can be either
            ' DBNull or the converted code. IIf evaluates both arguments, so Konv.ObjVoInt runs
            ' even when Firma is empty, and only its result is discarded.
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(OrgEd = "", DBNull.Value, Konv.ObjVoStr(OrgEd))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", IIf(Rabot = "", DBNull.Value, Konv.ObjVoStr(Rabot))))
            .Parameters.Add(New SqlClient.SqlParameter("@Pol", IIf(Pol = "", DBNull.Value, Pol)))
            ' Uses the same threshold as the header text: GodiniDo <= 0 means no age filter, and
            ' DBNull is sent.
            .Parameters.Add(New SqlClient.SqlParameter("@GodiniDo", IIf(GodiniDo <= 0, DBNull.Value, GodiniDo)))

        End With

        ' The title is given both to the constructor and to Text. OutPutNa carries the output
        ' code, and PostTekRep receives the prepared command before Startuvaj runs the report.
        Rap = New IzvPreglIzvestai(sReportFile, sProcedure, stPodnasl, stRegion, sFirma, EkranPrinter)
        Rap.Text = stPodnasl
        Rap.OutPutNa = EkranPrinter
        Rap.PostTekRep(cmdProc)
        Rap.Startuvaj()

        ' The window is shown only for the "E" and "G" codes. For any other code, nothing further
        ' happens here after Startuvaj.
        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            Rap.Show()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Produces the NP1 form for one period (GodMes) through pl_ObrazecNP1. It passes the worker's
    ''' and firm's identifying data to the report as header values through ObrazecNp1.
    ''' </summary>
    Public Shared Sub ObrazecNP1(ByVal EkranPrinter As String _
                        , ByVal Sifra_Rab As String _
                        , ByVal GodMes As String _
                        , ByVal Sifra_Firma As String _
                        , ByVal Zarab As String)

        Dim sReportFile As String, sProcedure As String, sNaslov As String, sPodnaslov As String
        Dim sRegion As String, sFirma As String
        Dim cmdProc As New SqlClient.SqlCommand, Rap As IzvPreglIzvestai
        Dim stPodnasl As String, stRegion As String
        Dim Gr As Greski
        Dim sPartner As String

        sReportFile = "plObrazecNP1"
        sProcedure = "pl_ObrazecNP1"
        stPodnasl = "Obrazec NP1 "
        stRegion = ""
        sFirma = ""

        If TekParam.Drzava = "KS" Then
            stPodnasl = "FORMULARI NP1"
            sReportFile = "plObrazecNP1KS"
        End If

        Dim Rabotnik As BazaRabotnik
        Dim RabIme As String, RabAdresa As String, RabMatBroj As String, RabZdrBroj As String
        ' An empty worker code fills the header fields with a single space. If the code is given
        ' but Podigni returns False, the fields are never assigned and reach ObrazecNp1 as
        ' Nothing.
        If Sifra_Rab <> "" Then
            Rabotnik = New BazaRabotnik
            If Rabotnik.Podigni(Sifra_Rab, PodigniOpcii.Postoecki, Gr) = True Then
                ' Name and address are trimmed, while Mat_Br and Br_ZdrLeg are passed exactly as
                ' loaded.
                RabIme = Rabotnik.ImeRab.Trim
                RabAdresa = Rabotnik.Adresa.Trim
                RabMatBroj = Rabotnik.Mat_Br
                RabZdrBroj = Rabotnik.Br_ZdrLeg
            End If
        Else
            RabIme = " "
            RabAdresa = " "
            RabMatBroj = " "
            RabZdrBroj = " "
        End If


        Dim Firme As BazaFirmi
        Dim FirmaIme As String, FirmaAdresa As String, FirmaBroj As String, FirmaDejnost As String
        ' Follows the same rule as the worker block: an empty code gives single spaces, and a
        ' failed lookup leaves the four firm fields as Nothing. All four firm values are trimmed.
        If Sifra_Firma <> "" Then
            Firme = New BazaFirmi
            If Firme.Podigni(Sifra_Firma, PodigniOpcii.Postoecki, Gr) = True Then
                FirmaIme = Firme.ImeFirma.Trim
                FirmaAdresa = Firme.Adresa.Trim
                FirmaBroj = Firme.Reg_Br.Trim
                FirmaDejnost = Firme.Dejnost.Trim
            End If
        Else
            FirmaIme = " "
            FirmaAdresa = " "
            FirmaBroj = " "
            FirmaDejnost = " "
        End If

        With cmdProc
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = sProcedure

            ' The worker code is converted with Konv.ObjVoInt, while the firm code is passed
            ' through Konv.ObjVoStr, so the two keys reach the procedure with different types.
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", IIf(Sifra_Rab = "", DBNull.Value, Konv.ObjVoInt(Sifra_Rab))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Sifra_Firma = "", DBNull.Value, Konv.ObjVoStr(Sifra_Firma))))
            ' GodMes is sent exactly as given, with no DBNull substitution, unlike the other
            ' inputs.
            .Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMes))
            .Parameters.Add(New SqlClient.SqlParameter("@Zarab", IIf(Zarab = "", DBNull.Value, Zarab)))
        End With

        Rap = New IzvPreglIzvestai(sReportFile, sProcedure, stPodnasl, stRegion, sFirma, EkranPrinter)
        Rap.Text = stPodnasl
        Rap.OutPutNa = EkranPrinter
        Rap.PostTekRep(cmdProc)
        Rap.Startuvaj()
        ' ObrazecNp1 is called after Startuvaj. It takes firm name, address, registration number
        ' and activity, then worker name, address, Br_ZdrLeg and Mat_Br, followed by four more
        ' values that NP1 leaves empty.
        Rap.ObrazecNp1(FirmaIme, FirmaAdresa, FirmaBroj, FirmaDejnost, RabIme, RabAdresa, RabZdrBroj, RabMatBroj, "", "" _
                    , "", "")

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            Rap.Show()
        Else

        End If
    End Sub
    ''' <summary>
    ''' Identical to ObrazecNP1 apart from the pl_ObrazecNP1_1 procedure, its layout names and
    ''' landscape orientation.
    ''' </summary>
    Public Shared Sub ObrazecNP1_1(ByVal EkranPrinter As String _
                        , ByVal Sifra_Rab As String _
                        , ByVal GodMes As String _
                        , ByVal Sifra_Firma As String _
                        , ByVal Zarab As String)

        Dim sReportFile As String, sProcedure As String, sNaslov As String, sPodnaslov As String
        Dim sRegion As String, sFirma As String
        Dim cmdProc As New SqlClient.SqlCommand, Rap As IzvPreglIzvestai
        Dim stPodnasl As String, stRegion As String
        Dim Gr As Greski
        Dim sPartner As String

        sReportFile = "plObrazecNP1_1"
        sProcedure = "pl_ObrazecNP1_1"
        stPodnasl = "Obrazec NP1 "
        stRegion = ""
        sFirma = ""

        If TekParam.Drzava = "KS" Then
            stPodnasl = "FORMULARI NP1"
            sReportFile = "plObrazecNP1_1KS"
        End If

        Dim Rabotnik As BazaRabotnik
        Dim RabIme As String, RabAdresa As String, RabMatBroj As String, RabZdrBroj As String
        If Sifra_Rab <> "" Then
            Rabotnik = New BazaRabotnik
            If Rabotnik.Podigni(Sifra_Rab, PodigniOpcii.Postoecki, Gr) = True Then
                RabIme = Rabotnik.ImeRab.Trim
                RabAdresa = Rabotnik.Adresa.Trim
                RabMatBroj = Rabotnik.Mat_Br
                RabZdrBroj = Rabotnik.Br_ZdrLeg
            End If
        Else
            RabIme = " "
            RabAdresa = " "
            RabMatBroj = " "
            RabZdrBroj = " "
        End If


        Dim Firme As BazaFirmi
        Dim FirmaIme As String, FirmaAdresa As String, FirmaBroj As String, FirmaDejnost As String
        If Sifra_Firma <> "" Then
            Firme = New BazaFirmi
            If Firme.Podigni(Sifra_Firma, PodigniOpcii.Postoecki, Gr) = True Then
                FirmaIme = Firme.ImeFirma.Trim
                FirmaAdresa = Firme.Adresa.Trim
                FirmaBroj = Firme.Reg_Br.Trim
                FirmaDejnost = Firme.Dejnost.Trim
            End If
        Else
            FirmaIme = " "
            FirmaAdresa = " "
            FirmaBroj = " "
            FirmaDejnost = " "
        End If

        With cmdProc
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = sProcedure

            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", IIf(Sifra_Rab = "", DBNull.Value, Konv.ObjVoInt(Sifra_Rab))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Sifra_Firma = "", DBNull.Value, Konv.ObjVoStr(Sifra_Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMes))
            .Parameters.Add(New SqlClient.SqlParameter("@Zarab", IIf(Zarab = "", DBNull.Value, Zarab)))
        End With

        Rap = New IzvPreglIzvestai(sReportFile, sProcedure, stPodnasl, stRegion, sFirma, EkranPrinter)
        Rap.Text = stPodnasl
        Rap.OutPutNa = EkranPrinter
        ' Orientacija is set before PostTekRep and Startuvaj, in the same position as in
        ' PreglEvPotRabot.
        Rap.Orientacija = "L"
        Rap.PostTekRep(cmdProc)
        Rap.Startuvaj()
        Rap.ObrazecNp1(FirmaIme, FirmaAdresa, FirmaBroj, FirmaDejnost, RabIme, RabAdresa, RabZdrBroj, RabMatBroj, "", "" _
                    , "", "")

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            Rap.Show()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Produces the NP2 form. Besides the NP1 data, it loads the worker's account number, home
    ''' phone and the name of the municipality stored in Sif_Opst_Zivee.
    ''' </summary>
    Public Shared Sub ObrazecNP2(ByVal EkranPrinter As String _
                        , ByVal Sifra_Rab As String _
                        , ByVal GodMes As String _
                        , ByVal Sifra_Firma As String _
                        , ByVal Zarab As String)

        Dim sReportFile As String, sProcedure As String, sNaslov As String, sPodnaslov As String
        Dim sRegion As String, sFirma As String
        Dim cmdProc As New SqlClient.SqlCommand, Rap As IzvPreglIzvestai
        Dim stPodnasl As String, stRegion As String
        Dim Gr As Greski
        Dim sPartner As String

        sReportFile = "plObrazecNP2"
        sProcedure = "pl_ObrazecNP2"
        stPodnasl = "Obrazec NP2"
        stRegion = ""
        sFirma = ""

        If TekParam.Drzava = "KS" Then
            stPodnasl = "FORMULARI NP2"
            sReportFile = "plObrazecNP2KS"
        End If

        Dim Rabotnik As BazaRabotnik
        Dim RabIme As String, RabAdresa As String, RabMatBroj As String, RabZdrBroj As String, RabBrNaSmetka As String _
                                                    , RabTelefon As String, SifOpstZiv As String
        Dim OpstiniNaGraboven As BazaOpstini, NazivOpst As String
        If Sifra_Rab <> "" Then
            Rabotnik = New BazaRabotnik
            If Rabotnik.Podigni(Sifra_Rab, PodigniOpcii.Postoecki, Gr) = True Then
                RabIme = Rabotnik.ImeRab.Trim
                RabAdresa = Rabotnik.Adresa.Trim
                RabMatBroj = Rabotnik.Mat_Br
                RabZdrBroj = Rabotnik.Br_ZdrLeg
                RabBrNaSmetka = Rabotnik.Rab_Smetka
                RabTelefon = Rabotnik.Telefon_Doma
                ' The municipality is looked up only when the worker record was loaded and has a
                ' non-empty code. Otherwise NazivOpst stays Nothing, and it becomes a single space
                ' only when no worker code was given at all.
                SifOpstZiv = Rabotnik.Sif_Opst_Zivee
                If SifOpstZiv <> "" Then
                    OpstiniNaGraboven = New BazaOpstini
                    If OpstiniNaGraboven.Podigni(SifOpstZiv, PodigniOpcii.Postoecki, Gr) = True Then
                        NazivOpst = OpstiniNaGraboven.Ime_Opstina
                    End If
                End If
            End If
        Else
            RabIme = " "
            RabAdresa = " "
            RabMatBroj = " "
            RabZdrBroj = " "
            RabBrNaSmetka = " "
            RabTelefon = " "
            NazivOpst = " "
        End If


        Dim Firme As BazaFirmi
        Dim FirmaIme As String, FirmaAdresa As String, FirmaBroj As String, FirmaDejnost As String
        If Sifra_Firma <> "" Then
            Firme = New BazaFirmi
            If Firme.Podigni(Sifra_Firma, PodigniOpcii.Postoecki, Gr) = True Then
                FirmaIme = Firme.ImeFirma.Trim
                FirmaAdresa = Firme.Adresa.Trim
                FirmaBroj = Firme.Reg_Br.Trim
                FirmaDejnost = Firme.Dejnost.Trim
            End If
        Else
            FirmaIme = " "
            FirmaAdresa = " "
            FirmaBroj = " "
            FirmaDejnost = " "
        End If

        With cmdProc
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = sProcedure

            ' Only the firm, period and Zarab reach the procedure here. The worker code is used
            ' only to fill the header values passed to ObrazecNp1.
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Sifra_Firma = "", DBNull.Value, Konv.ObjVoStr(Sifra_Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMes))
            .Parameters.Add(New SqlClient.SqlParameter("@Zarab", IIf(Zarab = "", DBNull.Value, Zarab)))
        End With

        Rap = New IzvPreglIzvestai(sReportFile, sProcedure, stPodnasl, stRegion, sFirma, EkranPrinter)
        Rap.Text = stPodnasl
        Rap.OutPutNa = EkranPrinter
        Rap.PostTekRep(cmdProc)
        Rap.Startuvaj()
        ' This call fills the last three slots with phone, account and municipality name, and
        ' leaves the ninth slot empty.
        Rap.ObrazecNp1(FirmaIme, FirmaAdresa, FirmaBroj, FirmaDejnost, RabIme, RabAdresa, RabZdrBroj, RabMatBroj, "", RabTelefon _
                    , RabBrNaSmetka, NazivOpst)

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            Rap.Show()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Produces the NP3 form. It repeats the NP2 lookups, adds the worker's Br_Boda value, and
    ''' sends the same three procedure parameters.
    ''' </summary>
    Public Shared Sub ObrazecNP3(ByVal EkranPrinter As String _
                        , ByVal Sifra_Rab As String _
                        , ByVal GodMes As String _
                        , ByVal Sifra_Firma As String _
                        , ByVal Zarab As String)

        Dim sReportFile As String, sProcedure As String, sNaslov As String, sPodnaslov As String
        Dim sRegion As String, sFirma As String
        Dim cmdProc As New SqlClient.SqlCommand, Rap As IzvPreglIzvestai
        Dim stPodnasl As String, stRegion As String
        Dim Gr As Greski
        Dim sPartner As String

        sReportFile = "plObrazecNP3"
        sProcedure = "pl_ObrazecNP3"
        stPodnasl = "Obrazec NP3"
        stRegion = ""
        sFirma = ""

        If TekParam.Drzava = "KS" Then
            stPodnasl = "FORMULARI NP3"
            sReportFile = "plObrazecNP3KS"
        End If

        Dim Rabotnik As BazaRabotnik
        Dim RabIme As String, RabAdresa As String, RabMatBroj As String, RabZdrBroj As String, RabBrBoda As String _
                                                    , RabBrNaSmetka As String, RabTel As String, SifOpstZiv As String
        Dim OpstiniNaGraboven As BazaOpstini, NazivOpst As String
        If Sifra_Rab <> "" Then
            Rabotnik = New BazaRabotnik
            If Rabotnik.Podigni(Sifra_Rab, PodigniOpcii.Postoecki, Gr) = True Then
                RabIme = Rabotnik.ImeRab.Trim
                RabAdresa = Rabotnik.Adresa.Trim
                RabMatBroj = Rabotnik.Mat_Br
                RabZdrBroj = Rabotnik.Br_ZdrLeg
                ' Br_Boda goes through Konv.ObjVoStr because every ObrazecNp1 argument here is a
                ' String variable.
                RabBrBoda = Konv.ObjVoStr(Rabotnik.Br_Boda)
                RabBrNaSmetka = Rabotnik.Rab_Smetka
                RabTel = Rabotnik.Telefon_Doma
                SifOpstZiv = Rabotnik.Sif_Opst_Zivee
                If SifOpstZiv <> "" Then
                    OpstiniNaGraboven = New BazaOpstini
                    If OpstiniNaGraboven.Podigni(SifOpstZiv, PodigniOpcii.Postoecki, Gr) = True Then
                        NazivOpst = OpstiniNaGraboven.Ime_Opstina
                    End If
                End If
            End If
        Else
            RabIme = " "
            RabAdresa = " "
            RabMatBroj = " "
            RabZdrBroj = " "
            RabBrBoda = " "
            RabBrNaSmetka = " "
            RabTel = " "
            NazivOpst = " "
        End If

        Dim Firme As BazaFirmi
        Dim FirmaIme As String, FirmaAdresa As String, FirmaBroj As String, FirmaDejnost As String
        If Sifra_Firma <> "" Then
            Firme = New BazaFirmi
            If Firme.Podigni(Sifra_Firma, PodigniOpcii.Postoecki, Gr) = True Then
                FirmaIme = Firme.ImeFirma.Trim
                FirmaAdresa = Firme.Adresa.Trim
                FirmaBroj = Firme.Reg_Br.Trim
                FirmaDejnost = Firme.Dejnost.Trim
            End If
        Else
            FirmaIme = " "
            FirmaAdresa = " "
            FirmaBroj = " "
            FirmaDejnost = " "
        End If

        With cmdProc
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = sProcedure

            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Sifra_Firma = "", DBNull.Value, Konv.ObjVoStr(Sifra_Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMes))
            .Parameters.Add(New SqlClient.SqlParameter("@Zarab", IIf(Zarab = "", DBNull.Value, Zarab)))
        End With

        Rap = New IzvPreglIzvestai(sReportFile, sProcedure, stPodnasl, stRegion, sFirma, EkranPrinter)
        Rap.Text = stPodnasl
        Rap.OutPutNa = EkranPrinter
        Rap.PostTekRep(cmdProc)
        Rap.Startuvaj()
        ' Differs from the NP2 call only in the ninth argument, which receives RabBrBoda instead
        ' of an empty string.
        Rap.ObrazecNp1(FirmaIme, FirmaAdresa, FirmaBroj, FirmaDejnost, RabIme, RabAdresa, RabZdrBroj, RabMatBroj, RabBrBoda, RabTel _
                    , RabBrNaSmetka, NazivOpst)

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            Rap.Show()
        Else

        End If
    End Sub


    ''' <summary>
    ''' Runs pl_PreglDogVrab for the DatOd–DatDo range, with optional firm, unit and worker filters,
    ''' through the plDogVrab layout or its KS or SR variant.
    ''' </summary>
    Public Shared Sub PreglDogVrab(ByVal EkranPrinter As String _
                        , ByVal Sifra_Firma As String _
                        , ByVal Sifra_Oe As String _
                        , ByVal Sif_Rabot As String _
                        , ByVal DatOd As Date _
                        , ByVal DatDo As Date)

        Dim sReportFile As String, sProcedure As String, sNaslov As String, sPodnaslov As String
        Dim sRegion As String, sFirma As String
        Dim cmdProc As New SqlClient.SqlCommand, Rap As IzvPreglIzvestai
        Dim stPodnasl As String, stRegion As String
        Dim Gr As Greski
        Dim sPartner As String

        sReportFile = "plDogVrab"
        sProcedure = "pl_PreglDogVrab"
        stPodnasl = "DOGOVORI ZA RABOTA"
        sFirma = ""
        stRegion = ""

        If TekParam.Drzava = "KS" Then
            sReportFile = "plDogVrabKS"
            stPodnasl = "KONTRATAT"
        End If

        If TekParam.Drzava = "SR" Then
            sReportFile = "plDogVrabSR"
            stPodnasl = "DOGOVORI ZA POSLA"
        End If

        ' This sets sFirma outright, replacing the empty value above, so the period line is always
        ' the first header text. Both dates are printed as dd/MM/yyyy.
        sFirma = "koi istekuvaat od " & Format(DatOd, "dd/MM/yyyy") & " do " & _
                        Format(DatDo, "dd/MM/yyyy") & vbCrLf

        If Sifra_Oe <> "" Then
            Dim TabOE As New BazaOrgEd
            ' The unit line goes into stRegion, whereas PreglClenSemejstvo puts its unit line into
            ' sFirma. A failed lookup again drops only the header line, not the filter.
            If TabOE.Podigni(Sifra_Oe, PodigniOpcii.Postoecki, Gr) Then
                stRegion = stRegion & "za organizaciona edinica: " & Sifra_Oe & " " & TabOE.ImeOE & vbCrLf
            End If
        End If

        With cmdProc
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = sProcedure

            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Sifra_Firma = "", DBNull.Value, Konv.ObjVoInt(Sifra_Firma))))
            ' Here the unit code is converted with Konv.ObjVoInt, whereas PreglClenSemejstvo sends
            ' its unit code through Konv.ObjVoStr.
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(Sifra_Oe = "", DBNull.Value, Konv.ObjVoInt(Sifra_Oe))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", IIf(Sif_Rabot = "", DBNull.Value, Konv.ObjVoInt(Sif_Rabot))))
            ' Both dates are always sent. There is no DBNull case, because Date parameters cannot
            ' be empty strings.
            .Parameters.Add(New SqlClient.SqlParameter("@DatOd", DatOd))
            .Parameters.Add(New SqlClient.SqlParameter("@DatDo", DatDo))
        End With

        Rap = New IzvPreglIzvestai(sReportFile, sProcedure, stPodnasl, stRegion, sFirma, EkranPrinter)
        Rap.Text = stPodnasl
        Rap.OutPutNa = EkranPrinter
        Rap.PostTekRep(cmdProc)
        Rap.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            Rap.Show()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Runs pl_Pregl_EvPotRabot for a firm, a date range and an optional Status, printed in
    ''' landscape through plEvPotRabot or its KS or SR variant.
    ''' </summary>
    Public Shared Sub PreglEvPotRabot(ByVal EkranPrinter As String _
                                    , ByVal Sifra_Firma As String _
                                    , ByVal Datum_Od As Date _
                                    , ByVal Datum_Do As Date _
                                    , ByVal Status As String)
        Dim sReportFile As String, sProcedure As String, sNaslov As String, sPodnaslov As String
        Dim sRegion As String, sFirma As String
        Dim cmdProc As New SqlClient.SqlCommand, Rap As IzvPreglIzvestai
        Dim stPodnasl As String, stRegion As String, sStatus As String
        Dim Gr As Greski
        sReportFile = "plEvPotRabot"
        sProcedure = "pl_Pregl_EvPotRabot"
        stPodnasl = "Evidencija za potrebata od rabotnici"
        sFirma = ""

        If TekParam.Drzava = "KS" Then
            sReportFile = "plEvPotRabotKS"
            stPodnasl = "DËSHMI E NEVOJËS PËR PUNËTORËT"
        End If

        If TekParam.Drzava = "SR" Then
            sReportFile = "plEvPotRabotSR"
            stPodnasl = "Evidenciju za potreba zaposlenih"
        End If

        With cmdProc
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = sProcedure

            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Sifra_Firma = "", DBNull.Value, Konv.ObjVoInt(Sifra_Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@Datum_Od", Datum_Od))
            .Parameters.Add(New SqlClient.SqlParameter("@Datum_Do", Datum_Do))
            ' An empty Status is sent as DBNull. Any other value is passed unchanged, without
            ' conversion.
            .Parameters.Add(New SqlClient.SqlParameter("@Status", IIf(Status = "", DBNull.Value, Status)))

        End With
        ' stRegion is built after the command but before the constructor call, which is the point
        ' where it is read. Its only line is the period in dd/MM/yyyy form.
        stRegion = "od " & Format(Datum_Od, "dd/MM/yyyy") & " do " & Format(Datum_Do, "dd/MM/yyyy") & vbCrLf

        Rap = New IzvPreglIzvestai(sReportFile, sProcedure, stPodnasl, stRegion, sFirma, EkranPrinter)
        Rap.Text = stPodnasl
        Rap.OutPutNa = EkranPrinter
        ' Landscape is set here, as in ObrazecNP1_1, before the command is handed over and the
        ' report is started.
        Rap.Orientacija = "L"
        Rap.PostTekRep(cmdProc)
        Rap.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            Rap.Show()
        Else

        End If

    End Sub


End Class
