' Builds and starts payroll reports. Each shared method follows the same steps. First it picks a
' report layout name and a title, swapping one or both when TekParam.Drzava is "KS" or "SR". Next
' it prepares a stored-procedure SqlCommand on the shared connection cn, turning each empty filter
' string into DBNull.Value so the procedure receives NULL for an unset filter. It then builds the
' report window with the layout, procedure, title, header text, second header value and output
' target. Finally it sets Text and OutPutNa, passes the command through PostTekRep, calls
' Startuvaj, and shows the window only for output target "E" or "G".
Partial Public Class IzvIzvestai

    Public Shared Sub PreglIsplatnaListaNeto(ByVal EkranPrinter As String, ByVal Sifra_Firma As String, ByVal Sifra_Rab As String, ByVal DatDo As String, ByVal OE As String, _
        ByVal PecatiNaDataMailer As Boolean, ByVal Podred As String, ByVal RabOd As String, ByVal RabDo As String)


        Dim cmdIspl As New SqlClient.SqlCommand
        Dim replIspl As IzvPreglIzvestai
        Dim CrReptIspl As String = "plIsplatnaSmetkaNeto"
        Dim SPIspl As String = "pl_IsplatnaSmetkaNeto"
        Dim ImeRep As String = "ISPLATNA LISTA"
        Dim SubRes As String = ""
        Dim BrPred As String = ""
        Dim Zatvori As String = "x"
        Dim izbNormTables As New Zemi

        ' The KS check changes both the layout and the title. The later Podred and mailer checks
        ' change only the layout, so a KS run keeps the KS title whatever layout ends up chosen.
        If TekParam.Drzava = "KS" Then

            CrReptIspl = "plIsplatnaSmetkaNetoKS"
            ImeRep = "PAGESAT LISTA"
        End If

        If Sifra_Rab <> "" Then Zatvori = "D"

        ' The layout choices run in this order and each one overrides the last. For example,
        ' Drzava "KS" with Podred "I" and no mailer ends on "plIsplatnaSmetkaNetoIme", not the KS
        ' layout. Drzava "KS" with the mailer flag ends on "plIsplatnaSmetkaNetoDMailerKS".
        If Podred = "I" Then
            CrReptIspl = "plIsplatnaSmetkaNetoIme"
        End If

        ' Mailer printing overrides both the country and the sort-order layout, but brings back
        ' the KS distinction through its own KS variant.
        If PecatiNaDataMailer Then

            If TekParam.Drzava = "KS" Then
                CrReptIspl = "plIsplatnaSmetkaNetoDMailerKS"
            Else
                CrReptIspl = "plIsplatnaSmetkaNetoDMailer"
            End If


        End If


        With cmdIspl
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = SPIspl
            ' IIf turns an empty code into DBNull.Value so the procedure treats that filter as not
            ' set, and otherwise passes the integer code.
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Sifra_Firma = "", DBNull.Value, Konv.ObjVoInt(Sifra_Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", IIf(Sifra_Rab = "", DBNull.Value, Konv.ObjVoInt(Sifra_Rab))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(OE = "", DBNull.Value, Konv.ObjVoInt(OE))))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMes", DatDo))
            ' Specifikacija po rabotnici od
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_RabotOd", IIf(RabOd = "", DBNull.Value, Konv.ObjVoInt(RabOd))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_RabotDo", IIf(RabDo = "", DBNull.Value, Konv.ObjVoInt(RabDo))))
        End With

        replIspl = New IzvPreglIzvestai(CrReptIspl, SPIspl, ImeRep, SubRes, BrPred, EkranPrinter)
        replIspl.Text = ImeRep
        replIspl.OutPutNa = EkranPrinter

        ' Mailer output also takes its printer and paper size from the configuration keys
        ' "CustomPrinter" and "CustomPaperSize". These are set on the window before PostTekRep and
        ' Startuvaj so they apply to this run.
        If PecatiNaDataMailer Then

            replIspl.CustomPrn = Konv.ObjVoStr(Zemi.ZemiKonfig("CustomPrinter"))
            replIspl.PaperFormat = Konv.ObjVoStr(Zemi.ZemiKonfig("CustomPaperSize"))

        End If
        ' The command has to be handed over before Startuvaj, which runs the report with it.
        replIspl.PostTekRep(cmdIspl)
        replIspl.Startuvaj()

        ' For any other output target the report is produced without showing its window.
        If EkranPrinter = "E" Or EkranPrinter = "G" Then replIspl.Show()

    End Sub


    ''' <summary>
    ''' Report of health examinations between DatOd and DatDo. Firma, Rabotnik, Oe and Tip go to the
    ''' procedure as strings, without integer conversion, with NULL for an empty value.
    ''' </summary>
    Public Shared Sub PregZdravpreglIdni(ByVal EkranPrinter As String, ByVal Firma As String, ByVal Rabotnik As String, ByVal DatOd As DateTime, ByVal DatDo As DateTime, ByVal Oe As String, ByVal Tip As String)

        Dim cmdPr As New SqlClient.SqlCommand
        Dim NizaPar As String = ""
        Dim replPr As IzvPreglIzvestai
        Dim CrReptPr As String = "plZdravPreglVrabIdni"
        Dim SPPr As String = "pl_PregZdravpreglIdni"
        Dim ImeRep As String = "IZVE[TAJ ZA SLEDNI ZDRAVSTVENI PREGLEDI"
        Dim BrPred As String = ""
        Dim Zatvori As String = "x"

        If TekParam.Drzava = "KS" Then
            CrReptPr = "plZdravPreglVrabIdniKS"
            ImeRep = "RAPORTOJNË KONTROLLET E MËPOSHTME SHËNDETËSORE"
        End If

        ' The header text starts with the period in day/month/year form, followed by a line break
        ' so the org-unit line can follow.
        NizaPar = NizaPar & "od " & Format(DatOd, "dd/MM/yyyy") & " do " & Format(DatDo, "dd/MM/yyyy") & vbCrLf
        Dim Gr As Greski
        If Oe <> "" Then
            Dim BazOE As New BazaOrgEd

            ' The org-unit line is added only when the unit is found. With an unknown code the
            ' header leaves it out, but @Sifra_Oe still filters by that code.
            If BazOE.Podigni(Oe, PodigniOpcii.Postoecki, Gr) Then
                NizaPar = NizaPar & "za organizaciona edinica: " & Oe & " " & BazOE.ImeOE & vbCrLf

            End If

        End If

        With cmdPr
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = SPPr
            .Parameters.Add(New SqlClient.SqlParameter("@Firma", IIf(Firma = "", DBNull.Value, Firma)))
            .Parameters.Add(New SqlClient.SqlParameter("@Rabotnik", IIf(Rabotnik = "", DBNull.Value, Rabotnik)))
            ' The dates are passed as DateTime values, not as the formatted text used in the
            ' header.
            .Parameters.Add(New SqlClient.SqlParameter("@DatOd", DatOd))
            .Parameters.Add(New SqlClient.SqlParameter("@DatDo", DatDo))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(Oe = "", DBNull.Value, Oe)))
            .Parameters.Add(New SqlClient.SqlParameter("@Tip", IIf(Tip = "", DBNull.Value, Tip)))

        End With

        replPr = New IzvPreglIzvestai(CrReptPr, SPPr, ImeRep, NizaPar, BrPred, EkranPrinter)
        replPr.Text = ImeRep
        replPr.OutPutNa = EkranPrinter
        replPr.PostTekRep(cmdPr)
        replPr.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then replPr.Show()


    End Sub
    ''' <summary>
    ''' List of users by group. It has no parameters, uses the IzvPreglOpst window instead of
    ''' IzvPreglIzvestai, and uses the standard timeout, not TimeOutGolem.
    ''' </summary>
    Public Shared Sub PregGrKor(ByVal EkranPrinter As String)
        Dim cmd10 As New SqlClient.SqlCommand
        Dim ImeRepV10 As String = "PREGLED NA KORISNICI PO GRUPI"
        Dim CrReptV10 As String = "crPrGKor"
        Dim SPV10 As String = "sp_KorVoGrupi"

        If TekParam.Drzava = "KS" Then
            CrReptV10 = "crPrGKorKS"
            ImeRepV10 = "PASQYRË E PËRDORUESVE NË GRUPE"


        End If
        With cmd10
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutStd
            .CommandType = CommandType.StoredProcedure
            .CommandText = SPV10
        End With

        Dim rep10 As New IzvPreglOpst(CrReptV10, SPV10, ImeRepV10, "", "", EkranPrinter)
        rep10.Text = ImeRepV10

        rep10.OutPutNa = EkranPrinter
        rep10.PostTekRep(cmd10)
        rep10.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then rep10.Show()
    End Sub
    ''' <summary>
    ''' Earnings per employee for a company from GodMes up to GodMesDo, printed in landscape. A
    ''' company code is required.
    ''' </summary>
    Public Shared Sub PreglPrimaVrabVk(ByVal EkranPrinter As String, ByVal Firma As Integer, ByVal GodMes As String, ByVal Oe As String, ByVal GodMesDo As String)

        Dim cmdIsp As New SqlClient.SqlCommand
        Dim replIsp As IzvPreglIzvestai
        Dim CrReptIsp As String = "plPrimVrabxml"
        Dim SPIsp As String = "pl_PrimVrabxml"
        Dim ImeGod As String = "PRIMAWA PO VRABOTEN"
        Dim NizaPar As String = ""
        Dim BrPred As String = ""
        Dim Gr As Greski


        ' The country code is also sent to the procedure as @Drzava, so the procedure receives the
        ' same setting that chose the layout.
        Dim Drzava As String = TekParam.Drzava

        If TekParam.Drzava = "SR" Then
            CrReptIsp = "plPrimVrabxmlSR"
            ImeGod = "Primanja po zaposlenicima"
        End If

        If TekParam.Drzava = "KS" Then
            CrReptIsp = "plPrimVrabxmlKS"
            ImeGod = "TË ARDHURAT PËR PUNONJËSIT"
        End If




        ' The org-unit name goes into the second header value (BrPred), with a KS or non-KS label.
        ' It is left empty when no unit is given or found.
        If Oe <> "" Then
            Dim BazOE As New BazaOrgEd
            If BazOE.Podigni(Oe, PodigniOpcii.Postoecki, Gr) Then

                If TekParam.Drzava = "KS" Then
                    BrPred = BrPred & "Njësia Org. " & BazOE.ImeOE
                Else
                    BrPred = BrPred & "Org. Ed. " & BazOE.ImeOE
                End If
            End If
        End If

        ' The header shows only the starting month, GodMes. GodMesDo goes only to the procedure.
        If TekParam.Drzava = "KS" Then

            NizaPar = NizaPar & " për muaj: " & GodMes & vbCrLf
        Else

            NizaPar = NizaPar & " za mesec: " & GodMes & vbCrLf
        End If

        ' The check comes after the header text is built but before any command is set up. With
        ' Firma 0 it shows the "VnFirma" message and returns, so no report is created.
        If Firma = 0 Then
            Msg.Por("VnFirma")
            Exit Sub
        End If

        With cmdIsp
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = SPIsp
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = 0, DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMes))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(Oe = "", DBNull.Value, Konv.ObjVoInt(Oe))))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMesDo", GodMesDo))
            .Parameters.Add(New SqlClient.SqlParameter("@Drzava", Drzava))

        End With


        replIsp = New IzvPreglIzvestai(CrReptIsp, SPIsp, ImeGod, NizaPar, BrPred, EkranPrinter)
        replIsp.Text = ImeGod
        replIsp.OutPutNa = EkranPrinter
        ' "L" on Orientacija asks the window for landscape output; this is the only method here
        ' that sets it.
        replIsp.Orientacija = "L"
        replIsp.PostTekRep(cmdIsp)
        replIsp.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then replIsp.Show()

    End Sub

    ''' <summary>
    ''' Review of entered earnings for a month, filtered by company, org unit and worker range. For
    ''' KS it switches the stored procedure as well as the layout.
    ''' </summary>
    Public Shared Sub PreglVnZarab(ByVal EkranPrinter As String, ByVal Firma As String, ByVal RabOd As String, _
     ByVal RabDo As String, ByVal GodMes As String, ByVal Oe As String)

        Dim cmd10 As New SqlClient.SqlCommand
        Dim repl10 As IzvPreglIzvestai
        Dim crRept As String = "plPreglVnZarab"
        Dim sp As String = "pl_PreglVnZarab"
        Dim NizaPar As String = ""
        Dim BrPred As String = ""
        Dim Gr As Greski
        Dim ImeRep As String = "PREGLED NA VNESENI ZARABOTKI"

        If TekParam.Drzava = "SR" Then
            ImeRep = "PREGLED UNETIH ZARADA"
            crRept = "plPreglVnZarabSR"
        End If


        If TekParam.Drzava = "KS" Then
            ImeRep = "SHQYRTIM PËRFSHIRË FITIMET"
            crRept = "plPreglVnZarabKS"
            sp = "pl_PreglVnZarabKS"

        End If


        If Oe <> "" Then
            Dim BazOE As New BazaOrgEd
            If BazOE.Podigni(Oe, PodigniOpcii.Postoecki, Gr) Then
                NizaPar = NizaPar & "za organizaciona edinica: " & Oe & " " & BazOE.ImeOE & vbCrLf
            End If
        End If
        ' BrPred is replaced outright with the month and a line break.
        BrPred = GodMes & vbCrLf

        ' The worker range is added to the header only for codes that are found. For example,
        ' RabOd "5" and RabDo "12" both found give "od: 5 <name> do: 12 <name>" plus a line break.
        ' If only RabDo is found, the line starts with " do:".
        If RabOd <> "" Then
            Dim BazRab1 As New BazaRabotnik
            If BazRab1.Podigni(RabOd, PodigniOpcii.Postoecki, Gr) Then
                NizaPar = NizaPar & "od: " & RabOd & " " & BazRab1.ImeRab
            End If
        End If

        If RabDo <> "" Then
            Dim BazRab1 As New BazaRabotnik
            If BazRab1.Podigni(RabDo, PodigniOpcii.Postoecki, Gr) Then
                NizaPar = NizaPar & " do: " & RabDo & " " & BazRab1.ImeRab & vbCrLf
            End If
        End If

        With cmd10
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = sp
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(Oe = "", DBNull.Value, Konv.ObjVoInt(Oe))))
            ' The range bounds are sent separately, so the procedure can apply either bound on its
            ' own when the other is NULL.
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_RabotOd", IIf(RabOd = "", DBNull.Value, Konv.ObjVoInt(RabOd))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_RabotDo", IIf(RabDo = "", DBNull.Value, Konv.ObjVoInt(RabDo))))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMes))

        End With

        repl10 = New IzvPreglIzvestai(crRept, sp, ImeRep, NizaPar, BrPred, EkranPrinter)
        repl10.Text = ImeRep
        repl10.OutPutNa = EkranPrinter
        repl10.PostTekRep(cmd10)
        repl10.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then repl10.Show()


    End Sub
    ''' <summary>
    ''' List of earnings and payouts per employee for one month. A company code is required. Unlike
    ''' PreglPrimaVrabVk, the org-unit label here does not change for KS.
    ''' </summary>
    Public Shared Sub PreglPrimaVrabSpisok(ByVal EkranPrinter As String, ByVal Firma As Integer, ByVal GodMes As String, ByVal Oe As String)

        Dim cmdIspl As New SqlClient.SqlCommand
        Dim replIspl As IzvPreglIzvestai
        Dim CrReptIspl As String = "plSpisokPrimanja"
        Dim SPIspl As String = "pl_SpisokPrimanja"
        Dim ImeGod As String = "SPISOK NA PRIMAWATA I ISPLATENOTO PO VRABOTENI"
        Dim NizaPar As String = ""
        Dim BrPred As String = ""
        Dim Gr As Greski

        If TekParam.Drzava = "KS" Then
            ImeGod = "LISTA E TË ARDHURAVE DHE ISPLATENOTO NGA PUNËTORËT"
            CrReptIspl = "plSpisokPrimanjaKS"
        End If


        If Oe <> "" Then
            Dim BazOE As New BazaOrgEd
            If BazOE.Podigni(Oe, PodigniOpcii.Postoecki, Gr) Then
                BrPred = BrPred & "Org. Ed. " & BazOE.ImeOE
            End If
        End If


        If TekParam.Drzava = "KS" Then
            NizaPar = NizaPar & " për muaj: " & GodMes & vbCrLf
        Else
            NizaPar = NizaPar & " za mesec: " & GodMes & vbCrLf
        End If


        ' With Firma 0 it shows the "VnFirma" message and returns before the command or the report
        ' window is created.
        If Firma = 0 Then
            Msg.Por("VnFirma")
            Exit Sub
        End If

        With cmdIspl
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = SPIspl
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = 0, DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMes))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(Oe = "", DBNull.Value, Konv.ObjVoInt(Oe))))

        End With

        replIspl = New IzvPreglIzvestai(CrReptIspl, SPIspl, ImeGod, NizaPar, BrPred, EkranPrinter)
        replIspl.Text = ImeGod
        replIspl.OutPutNa = EkranPrinter
        replIspl.PostTekRep(cmdIspl)
        replIspl.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then replIspl.Show()

    End Sub
    ''' <summary>
    ''' Payment form for one month, with the company's registration and account details printed as
    ''' header lines above the data.
    ''' </summary>
    Public Shared Sub PreglIsplatnaListaObrazec(ByVal EkranPrinter As String, ByVal Sifra_Firma As String, ByVal Sifra_Rab As String, ByVal DatDo As String, ByVal OE As String, ByVal _
Podred As String)

        Dim cmdIspl As New SqlClient.SqlCommand
        Dim replIspl As IzvPreglIzvestai
        Dim CrReptIspl As String = "plIsplatnaSmetkaObrazec"
        Dim SPIspl As String = "pl_IsplatnaSmetkaObrazec"
        Dim ImeRep As String = "OBRA~UN SREDSTAVA ZA ISPLATU ZARADA I DRUGIH PRIMANJA ZAPOSLENIH"
        Dim SubRes As String = ""
        Dim BrPred As String = ""
        Dim Zatvori As String = "x"
        Dim Gr As Greski
        Dim Firm As New BazaFirmi, Danocen, Mat_br, Dej, Smetka As String
        If TekParam.Drzava = "KS" Then
            ImeRep = "LLOGARITJA DO TË THOTË PËR PAGESËN E TË ARDHURAVE TË PUNONJËSVE DHE TË ARDHURAT E TJERA"
            CrReptIspl = "plIsplatnaSmetkaObrazecKS"

        End If

        ' If the company lookup fails, the four String values stay Nothing. VB concatenation
        ' treats Nothing as empty, so the labels below print with no value after them.
        If Firm.Podigni(Sifra_Firma, PodigniOpcii.Postoecki, Gr) Then
            Danocen = Firm.Danocen
            Mat_br = Firm.Mat_Br
            Smetka = Firm.Smetka
            Dej = Firm.Dejnost
        End If
        ' This builds four header lines, the last without a trailing line break. They are passed
        ' to the report window as its header text.
        SubRes = SubRes & "PIB: " & Danocen & vbCrLf
        SubRes = SubRes & "Mati~ni broj: " & Mat_br & vbCrLf
        SubRes = SubRes & "Ra~un isplatioca: " & Smetka & vbCrLf
        SubRes = SubRes & "Sifra detalnosti ispl: " & Dej
        ' Zatvori is set to "D" when a single worker is chosen, but it is not passed on to the
        ' command or the report window.
        If Sifra_Rab <> "" Then
            Zatvori = "D"
        End If
        With cmdIspl
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = SPIspl
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Sifra_Firma = "", DBNull.Value, Konv.ObjVoInt(Sifra_Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", IIf(Sifra_Rab = "", DBNull.Value, Konv.ObjVoInt(Sifra_Rab))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(OE = "", DBNull.Value, Konv.ObjVoInt(OE))))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMes", DatDo))
        End With
        replIspl = New IzvPreglIzvestai(CrReptIspl, SPIspl, ImeRep, SubRes, BrPred, EkranPrinter)
        replIspl.Text = ImeRep
        replIspl.OutPutNa = EkranPrinter
        replIspl.PostTekRep(cmdIspl)
        replIspl.Startuvaj()
        If EkranPrinter = "E" Or EkranPrinter = "G" Then replIspl.Show()

    End Sub
    ''' <summary>
    ''' Tax return recap for one company and month. The layout and the stored procedure share the
    ''' name "pl_Rekap_PPOD". The org-unit name comes from the caller and is not looked up.
    ''' </summary>
    Public Shared Sub RekapObrazecPPOD(ByVal EkranPrinter As String, ByVal Firma As Integer, ByVal GodMes As String, ByVal OrgEd As String, ByVal ImeOrgEd As String)

        Dim cmdIspl As New SqlClient.SqlCommand
        Dim replIspl As IzvPreglIzvestai
        Dim CrReptIspl As String = "pl_Rekap_PPOD"
        Dim SPIspl As String = "pl_Rekap_PPOD"
        Dim ImeRep As String = "PORESKA PRIJAVA O OBRA^UNATOM I PLA^ENOM POREZU NA ZARADE"
        Dim SubRes As String = ""
        Dim BrPred As String = ""
        Dim Gr As Greski
        Dim Firm As New BazaFirmi, Danocen, Mat_br, Dej, Smetka As String

        ' This check runs first, so with Firma 0 no company lookup or command is started.
        If Firma = 0 Then
            Msg.Por("VnFirma")
            Exit Sub
        End If
        ' Podigni takes the company code as a string, so the integer Firma is converted with
        ' Konv.ObjVoStr first.
        If Firm.Podigni(Konv.ObjVoStr(Firma), PodigniOpcii.Postoecki, Gr) Then
            Danocen = Firm.Danocen
            Mat_br = Firm.Mat_Br
            Smetka = Firm.Smetka
            Dej = Firm.Dejnost
        End If
        SubRes = SubRes & "PIB: " & Danocen & vbCrLf
        SubRes = SubRes & "Mati~ni broj: " & Mat_br & vbCrLf
        SubRes = SubRes & "Ra~un isplatioca: " & Smetka & vbCrLf
        SubRes = SubRes & "Sifra detalnosti ispl: " & Dej
        ' For example, OrgEd "3" with ImeOrgEd "Sales" adds a line break, then "za org. ed Sales",
        ' then another line break. The code itself is not shown in the header.
        If OrgEd <> "" Then
            SubRes = SubRes & vbCrLf & "za org. ed " & ImeOrgEd & vbCrLf
        End If
        With cmdIspl
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = SPIspl
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = 0, DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMes))
            ' OrgEd is passed as a string, not converted to an integer as org-unit codes are in
            ' the other methods, with NULL when it is empty.
            .Parameters.Add(New SqlClient.SqlParameter("@OrgEd", IIf(OrgEd = "", DBNull.Value, OrgEd)))
        End With
        replIspl = New IzvPreglIzvestai(CrReptIspl, SPIspl, ImeRep, SubRes, BrPred, EkranPrinter)
        replIspl.Text = ImeRep
        replIspl.OutPutNa = EkranPrinter
        replIspl.PostTekRep(cmdIspl)
        replIspl.Startuvaj()
        If EkranPrinter = "E" Or EkranPrinter = "G" Then replIspl.Show()

    End Sub


End Class
