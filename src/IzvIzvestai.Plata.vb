' These methods build and open payroll reports. Each shared method picks a report name, a stored
' procedure and a title, and changes them for the country code in TekParam.Drzava. It then fills a
' SqlCommand on the shared connection cn, and empty filter strings become DBNull. Readable filter
' lines are gathered into Param from lookups of employees, units, programs and deductions. Every
' method passes the finished command to PostTekRep, calls Startuvaj, and calls Show only when the
' output target is "E" or "G".
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class IzvIzvestai
    
    ''' <summary>
    ''' Runs pl_Potvrda for one employee or firm over the DatOd to DatDo range. The report layout
    ''' comes from three things in turn: the country, the monthly mode (VkMes "M") and the optional
    ''' CijaPotvrda suffix. DatOd and DatDo are passed through as text, unchanged.
    ''' </summary>
    Public Shared Sub PreglPotvrda(ByVal EkranPrinter As String, ByVal Sifra_Rab As String, ByVal DatOd As String, ByVal DatDo As String, _
                               ByVal Sifra_Firma As String, ByVal VkMes As String)

        Dim cmdPreg As New SqlCommand
        Dim repIzv As IzvPreglIzvestai
        Dim Tekst As String
        Dim TekstIzgled, Param, TekstPodnozje As String
        Dim nizErr As Greski
        Dim CrRept, StorProc As String

        ' CrRept is only the first constructor argument. StorProc is what the command runs, and the
        ' country checks never change StorProc here, so every country executes pl_Potvrda.
        CrRept = "plPotvrda"
        StorProc = "pl_Potvrda"
        Tekst = "POTVRDA ZA VRABOTEN"
        TekstIzgled = ""
        Param = ""
        TekstPodnozje = ""

        ' A non-empty CijaPotvrda setting is trimmed and later appended to CrRept.
        TekstIzgled = TekParam.ZemiStr("CijaPotvrda").Trim
        If TekParam.Drzava = "SR" Then
            Tekst = "POTVRDA"
            CrRept = "plPotvrdaSR"
        End If
        If TekParam.Drzava = "KS" Then
            Tekst = "CERTIFIKATËN E PUNONJËSIT"
            CrRept = "plPotvrdaKS"
        End If

        If Sifra_Rab <> "" Then
            ' The lookup only feeds the header line. If Podigni returns False, the report still
            ' runs without that line.
            Dim ObjRab As New BazaRabotnik
            If ObjRab.Podigni(Sifra_Rab, PodigniOpcii.Postoecki, nizErr) Then
                Param = Param & "Za vraboten " & Sifra_Rab & " " & ObjRab.ImeRab & vbCrLf
            End If
        End If

        With cmdPreg
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure

            .Parameters.Clear()
            .CommandText = StorProc

            ' IIf evaluates both branches, so Konv.ObjVoInt is called even when Sifra_Rab is
            ' empty. Only the chosen value goes into the parameter.
            .Parameters.Add(New SqlParameter("@Sif_Rabot", IIf(Sifra_Rab = "", DBNull.Value, Konv.ObjVoInt(Sifra_Rab))))
            ' In this report the firm code is sent as a string through ObjVoStr.
            ' PreglIsplatnaLista sends it as an integer.
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Sifra_Firma = "", DBNull.Value, Konv.ObjVoStr(Sifra_Firma))))
            .Parameters.Add(New SqlParameter("@GodMesOd", DatOd))
            .Parameters.Add(New SqlParameter("@GodMesDo", DatDo))
            ' For any value other than "M", the @VkMes parameter is left out entirely rather than
            ' sent as null.
            If VkMes = "M" Then
                .Parameters.Add(New SqlParameter("@VkMes", VkMes))
            End If
        End With

        ' The monthly layout replaces any name the country checks set earlier. For example, SR
        ' with VkMes "M" ends as plPotvrdaPoMeseci, and plPotvrdaSR is discarded. Only KS has its
        ' own monthly layout.
        If VkMes = "M" Then
            If TekParam.Drzava = "KS" Then
                CrRept = "plPotvrdaPoMeseciKS"
            Else
                CrRept = "plPotvrdaPoMeseci"
            End If

        End If
        ' The suffix must be appended after every assignment to CrRept. Moving it above the VkMes
        ' block would lose it, because that block replaces CrRept. For example, a CijaPotvrda
        ' setting of "2" with KS monthly gives plPotvrdaPoMeseciKS2.
        If TekstIzgled <> "" Then CrRept = CrRept & TekstIzgled

        ' TekstPodnozje is always empty in this method.
        repIzv = New IzvPreglIzvestai(CrRept, StorProc, Tekst, Param, TekstPodnozje, EkranPrinter)
        repIzv.Text = Tekst
        repIzv.OutPutNa = EkranPrinter
        repIzv.PostTekRep(cmdPreg)

        repIzv.Startuvaj()
        ' For any other output target, the report is started but no form is shown.
        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            repIzv.Show()
        End If

    End Sub
    Public Shared Sub PreglIsplatnaLista(ByVal EkranPrinter As String, ByVal Sifra_Firma As String, ByVal Sifra_Rab As String, ByVal DatDo As String, _
                                         ByVal OE As String, ByVal Podred As String)
        Dim Param, StorProc As String
        Dim cmd As New SqlCommand
        Dim repIzv As IzvPreglIzvestai
        Dim Tekst, CrRept, TekstIzgled, JaveliSobraniByRab As String
        Dim TekstPodnozje As String
        CrRept = "plIsplatnaSmetka"
        StorProc = "pl_IsplatnaSmetka"
        Tekst = "ISPLATNA LISTA"
        TekstIzgled = ""
        Param = ""
        JaveliSobraniByRab = "x"
        TekstPodnozje = ""

        ' A non-empty CijaIspLista setting is appended to CrRept after the ordering and country
        ' choices.
        TekstIzgled = TekParam.ZemiStr("CijaIspLista").Trim
        If Sifra_Rab <> "" Then JaveliSobraniByRab = "D"
        ' With Podred "I" outside KS and a CijaIspLista setting of "A", the final name is
        ' plIsplatnaSmetImeA.
        If Podred = "I" Then CrRept = "plIsplatnaSmetIme"
        ' The KS check comes after the Podred check, so in KS the "I" ordering has no effect on
        ' CrRept.
        If TekParam.Drzava = "KS" Then
            Tekst = "CERTIFIKATËN E PUNONJËSIT"
            CrRept = "plIsplatnaSmetkaKS"
        End If

        'Stored procedure naziv: PL_IsplatnaSmetka
        'Parametri na stored procedurata:
        '@Sifra_Firma   	varchar(4),
        '@Sif_Rabot   		int,
        '@Sifra_Oe   		varchar(15)
        '@GodMes		varchar(6)
        '@BenStaz		char(1)	= null

        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()

            .CommandText = StorProc

            ' Firm, employee and unit codes all go through Konv.ObjVoInt here, and empty codes
            ' become DBNull.
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Sifra_Firma = "", DBNull.Value, Konv.ObjVoInt(Sifra_Firma))))
            .Parameters.Add(New SqlParameter("@Sif_Rabot", IIf(Sifra_Rab = "", DBNull.Value, Konv.ObjVoInt(Sifra_Rab))))
            .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(OE = "", DBNull.Value, Konv.ObjVoInt(OE))))
            .Parameters.Add(New SqlParameter("@GodMes", DatDo))
            ' @BenStaz is added only when the ImaBenStaz setting is exactly "D". That value is not
            ' trimmed, unlike CijaIspLista. Otherwise the parameter is omitted.
            If TekParam.ZemiStr("ImaBenStaz") = "D" Then .Parameters.Add(New SqlParameter("@BenStaz", "D"))
        End With

        ' The suffix is appended after both the Podred and the KS choices, so it always lands on
        ' the final report name.
        If TekstIzgled <> "" Then CrRept = CrRept & TekstIzgled

        repIzv = New IzvPreglIzvestai(CrRept, StorProc, Tekst, Param, TekstPodnozje, EkranPrinter)
        repIzv.Text = Tekst
        repIzv.OutPutNa = EkranPrinter
        repIzv.PostTekRep(cmd)

        repIzv.Startuvaj()
        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            repIzv.Show()
        End If
    End Sub
    ''' <summary>
    ''' Runs pl_DajRabotnik to list employees. It filters by firm, unit, program, employment
    ''' relationship, hire and leave dates, and added or changed dates. Param collects the readable
    ''' lines in a fixed order: unit, program, added, then added/changed.
    ''' </summary>
    Public Shared Sub PreglRabotnik(ByVal EkranPrinter As String, ByVal Sifra_Firma As String, ByVal Sifra_Oe As String, _
                ByVal RabOdnos As String, ByVal Dodadeni As Boolean, ByVal DodIzm As Boolean, ByVal DatumOd As String, _
                ByVal DatumDo As String, ByVal DatVrabOd As String, ByVal DatVrabDo As String, _
                ByVal DatPresOd As String, ByVal DatPresDo As String, ByVal Invalid As String, ByVal Program As String)

        Dim cmd As New SqlCommand
        Dim repIzv As IzvPreglIzvestai
        Dim Tekst, Param As String
        Dim TekstIzgled As String
        Dim nizErr As Greski
        Dim StorProc As String
        Dim CrRept As String = "plRabotnik"
        StorProc = "pl_DajRabotnik"
        Tekst = "SPISOK NA VRABOTENI"
        Param = ""
        TekstIzgled = ""
        If TekParam.Drzava = "KS" Then
            Tekst = "LISTA E TË PUNËSUARVE"
            CrRept = "plRabotnikKS"
        End If

        ' The unit line is added only when the lookup succeeds. The unit code is still sent to the
        ' procedure either way.
        If Sifra_Oe <> "" Then
            Dim ObjOe As New BazaOrgEd
            If ObjOe.Podigni(Sifra_Oe, PodigniOpcii.Postoecki, nizErr) Then
                Param = Param & "za organizaciona edinica: " & Sifra_Oe & " " & ObjOe.ImeOE & vbCrLf
            End If
        End If

        If Program <> "" Then
            Dim ObjRem As New BazaProgrami
            If ObjRem.Podigni(Program, PodigniOpcii.Postoecki, nizErr) Then
                Param = Param & "program: " & Program & " " & ObjRem.Ime_Progr & vbCrLf
            End If
        End If


        ' When both Dodadeni and DodIzm are True, both lines appear, with the same DatumOd and
        ' DatumDo.
        If Dodadeni Then
            Param = Param & "Dodadeni od: " & DatumOd & " do: " & DatumDo & vbCrLf

        End If
        If DodIzm Then
            Param = Param & "Dodadeni/Izmeneti od: " & DatumOd & " do: " & DatumDo & vbCrLf
        End If
        
        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()

            .CommandText = StorProc

            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Sifra_Firma = "", DBNull.Value, Konv.ObjVoInt(Sifra_Firma))))
            ' RabOdnos is passed exactly as given, and an empty string is not turned into DBNull.
            .Parameters.Add(New SqlParameter("@Rab_Odnos", RabOdnos))
            .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(Sifra_Oe = "", DBNull.Value, Sifra_Oe)))
            .Parameters.Add(New SqlParameter("@Sif_Progr", IIf(Program = "", DBNull.Value, Program)))
            ' CObj gives the If operator a common Object type with DBNull.Value.
            ' Convert.ToDateTime parses with the current culture, and text it cannot read throws
            ' before any report is built.
            .Parameters.Add(New SqlParameter("@DatVrabOd", If(DatVrabOd = "", DBNull.Value, CObj(Convert.ToDateTime(DatVrabOd)))))
            .Parameters.Add(New SqlParameter("@DatVrabDo", If(DatVrabDo = "", DBNull.Value, CObj(Convert.ToDateTime(DatVrabDo)))))
            .Parameters.Add(New SqlParameter("@DatPresOd", If(DatPresOd = "", DBNull.Value, CObj(Convert.ToDateTime(DatPresOd)))))
            .Parameters.Add(New SqlParameter("@DatPresDo", If(DatPresDo = "", DBNull.Value, CObj(Convert.ToDateTime(DatPresDo)))))
        
            ' There are three cases. If only Dodadeni is True, the added range is set and the
            ' added/changed range is null. If DodIzm is True, all four are set to DatumOd and
            ' DatumDo, whatever Dodadeni is. If both are False, none of the four parameters is
            ' added.
            If Dodadeni And Not DodIzm Then
                .Parameters.Add(New SqlParameter("@DatDodadeniOd", Convert.ToDateTime(DatumOd)))
                .Parameters.Add(New SqlParameter("@DatDodadeniDo", Convert.ToDateTime(DatumDo)))
                .Parameters.Add(New SqlParameter("@DatDodIzmOd", System.DBNull.Value))
                .Parameters.Add(New SqlParameter("@DatDodIzmDo", System.DBNull.Value))
            End If
            If DodIzm Then
                .Parameters.Add(New SqlParameter("@DatDodadeniOd", Convert.ToDateTime(DatumOd)))
                .Parameters.Add(New SqlParameter("@DatDodadeniDo", Convert.ToDateTime(DatumDo)))
                .Parameters.Add(New SqlParameter("@DatDodIzmOd", Convert.ToDateTime(DatumOd)))
                .Parameters.Add(New SqlParameter("@DatDodIzmDo", Convert.ToDateTime(DatumDo)))
            End If
            ' Invalid is sent as given, even when it is empty.
            .Parameters.Add(New SqlParameter("@Invalid", Invalid))
        End With

        ' The second argument is the literal "Rabotnik", not StorProc. The command still runs
        ' pl_DajRabotnik. TekstIzgled is always empty here.
        repIzv = New IzvPreglIzvestai(CrRept, "Rabotnik", Tekst, Param, TekstIzgled, EkranPrinter)
        repIzv.Text = Tekst
        repIzv.OutPutNa = EkranPrinter
        repIzv.PostTekRep(cmd)

        repIzv.Startuvaj()
        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            repIzv.Show()
        End If

    End Sub
    ''' <summary>
    ''' Runs pl_zadrskizanalozi for a firm and month. Zbirno, the non-zero amount flag, the
    ''' recipient and the deduction code are optional filters. Stavki controls the detail level,
    ''' which is applied after Startuvaj.
    ''' </summary>
    Public Shared Sub PreglRekapZadrski(ByVal EkranPrinter As String, ByVal Firma As String, ByVal OrgEd As String, _
            ByVal GodMes As String, ByVal Primatel As String, ByVal Zbirno As Boolean, ByVal IznosRazlicenOdNula As Boolean, _
            ByVal Sif_Zadr As String, ByVal Stavki As Boolean)

        Dim Param As String
        Dim cmd As New SqlCommand
        Dim SoPodrobno As String
        Dim repIzv As IzvPreglIzvestai
        Dim Tekst, CrRept, TekstIzgled, StorProc As String
        CrRept = "plRekapZadrski"
        StorProc = "pl_zadrskizanalozi"
        Tekst = "REKAPITULACIJA NA ZADR[KI"
        TekstIzgled = ""
        Param = ""
        SoPodrobno = "D"

        If TekParam.Drzava = "SR" Then
            Tekst = "REKAPITULACIJA OBUSTAVA"
            CrRept = "plRekapZadrskiSR"
        End If
        If TekParam.Drzava = "KS" Then
            Tekst = "PERMBLEDHJE BURIM"
            CrRept = "plRekapZadrskiKS"
        End If

        ' bez detali 
        If Stavki = False Then SoPodrobno = "N"

        ' The firm check comes after the title and layout are set. An empty firm calls Por with
        ' "VnFirma" and returns before any command or report is built.
        If Firma = "" Then
            Por("VnFirma")
            Exit Sub
        End If

        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()

            .CommandText = StorProc

            ' The DBNull branch for the firm cannot be reached here because of the check above.
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoStr(Firma))))
            .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(OrgEd = "", DBNull.Value, Konv.ObjVoStr(OrgEd))))
            .Parameters.Add(New SqlParameter("@GodMes", GodMes))
            ' Zbirno False sends DBNull, not "N". By contrast, @IznRazlOdNula is always sent as
            ' "D" or "N".
            .Parameters.Add(New SqlParameter("@DaliZbirno", IIf(Not Zbirno, DBNull.Value, "D")))
            .Parameters.Add(New SqlParameter("@Sif_Primatel", IIf(Primatel = "", DBNull.Value, Konv.ObjVoStr(Primatel))))
            .Parameters.Add(New SqlParameter("@IznRazlOdNula", IIf(IznosRazlicenOdNula, "D", "N")))
            .Parameters.Add(New SqlParameter("@Sif_zadr", IIf(Sif_Zadr = "", DBNull.Value, Sif_Zadr)))

        End With

        repIzv = New IzvPreglIzvestai(CrRept, StorProc, Tekst, Param, TekstIzgled, EkranPrinter)
        repIzv.Text = Tekst
        repIzv.OutPutNa = EkranPrinter

        repIzv.PostTekRep(cmd)

        repIzv.Startuvaj()

        ' Stavki gets "N" when Stavki is False and "D" otherwise. It is called after Startuvaj.
        repIzv.Stavki(SoPodrobno)

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            repIzv.Show()
        End If

    End Sub
    ''' <summary>
    ''' Runs pl_RekapZadrskiOe for a firm and month in landscape layout. An optional deduction code
    ''' and unit narrow the data, and each adds a header line.
    ''' </summary>
    Public Shared Sub PreglRekapZadrskiOe(ByVal EkranPrinter As String, ByVal Firma As String, ByVal Zadr As String, _
                    ByVal GodMes As String, ByVal OrgEd As String, ByVal ImeOrgEd As String)

        Dim repIzv As IzvPreglIzvestai
        Dim cmd As New SqlCommand
        Dim Tekst, CrRept, Param, StorProc, TekstIzgled As String
        Dim Error1 As Greski

        CrRept = "plRekapZadrskiOe"
        StorProc = "pl_RekapZadrskiOe"
        Tekst = "PREGLED NA ZADR{KI PO ORGANIZACIONI EDINICI"
        TekstIzgled = ""
        Param = ""

        If TekParam.Drzava = "KS" Then
            CrRept = "plRekapZadrskiOeKS"
            Tekst = "PASQYRË E ZBRITJEVE PËR NJËSITË"
        End If
        If Firma = "" Then
            Por("VnFirma")
            Exit Sub
        End If
        ' The deduction header label depends on the country. The line is added only when the
        ' lookup succeeds.
        If Zadr <> "" Then
            Dim Objizds As New BazaZadrski
            If Objizds.Podigni(Zadr, PodigniOpcii.Postoecki, Error1) Then
                If TekParam.Drzava = "KS" Then
                    Param = Param & "mbaj: " & Zadr & " " & Objizds.Ime_Zadr & vbCrLf
                Else
                    Param = Param & "zadr{ka: " & Zadr & " " & Objizds.Ime_Zadr & vbCrLf
                End If
            End If
        End If

        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()

            .CommandText = StorProc
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@Sif_Zadr", IIf(Zadr = "", DBNull.Value, Konv.ObjVoInt(Zadr))))
            .Parameters.Add(New SqlParameter("@GodMes", GodMes))
            ' OrgEd is sent as a string without conversion. ImeOrgEd is only used for the header
            ' text, and no lookup is made for it.
            .Parameters.Add(New SqlParameter("@OrgEd", IIf(OrgEd = "", DBNull.Value, OrgEd)))
        End With

        ' The unit line comes after the deduction line in Param.
        If OrgEd <> "" Then
            Param = Param & "za org. ed " & ImeOrgEd & vbCrLf
        End If
        repIzv = New IzvPreglIzvestai(CrRept, StorProc, Tekst, Param, TekstIzgled, EkranPrinter)
        repIzv.Text = Tekst
        repIzv.OutPutNa = EkranPrinter
        ' This is the only method here that sets Orientacija, and it does so before PostTekRep.
        repIzv.Orientacija = "L"
        repIzv.PostTekRep(cmd)

        repIzv.Startuvaj()
        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            repIzv.Show()
        End If

    End Sub
    ''' <summary>
    ''' Runs the payroll recap for a firm and month. It filters by unit, a unit range, work place,
    ''' program and an excluded program. For SR and KS, it builds the company details in Del from
    ''' the firm record, and Casovi is applied through DaliRekap after Startuvaj.
    ''' </summary>
    Public Shared Sub PreglRekapPlata(ByVal EkranPrinter As String, ByVal Firma As Int32, ByVal GodMes As String, _
              ByVal Oe As String, ByVal OeOd As String, ByVal OeDo As String, ByVal RabMesto As String, ByVal Program As String, _
              ByVal Iskluci As String, ByVal Casovi As Int32, ByVal PoOrged As DaNe)
        Dim Param As String

        Dim cmd As New SqlCommand
        Dim StorProc, Del As String
        Dim repIzv As IzvPreglIzvestai
        Dim nizErr, nizErr2 As Greski
        Dim Tekst, CrRept, Dejnost, Mat_Br As String
        Dim Smetka, Danocen As String
        CrRept = "plRekapPlata"
        StorProc = "pl_RekapPlata"
        Tekst = "REKAPITULACIJA NA PLATA"
        Param = ""
        Del = ""
        Dim ObjFirma As New BazaFirmi
        ' The firm lookup runs before the zero check. If it fails, the four fields stay Nothing,
        ' and concatenating them with & yields empty text after each label.
        If ObjFirma.Podigni(Konv.ObjVoStr(Firma), PodigniOpcii.Postoecki, nizErr) Then
            Danocen = ObjFirma.Danocen
            Mat_Br = ObjFirma.Mat_Br
            Smetka = ObjFirma.Smetka
            Dejnost = ObjFirma.Dejnost
        End If

        ' A firm code of 0 calls Por with "VnFirma" and exits before any command or report is
        ' built.
        If Firma = 0 Then
            Por("VnFirma")
            Exit Sub
        End If

        If TekParam.Drzava = "SR" Then
            Del = Del & "PIB: " & Danocen & vbCrLf
            Del = Del & "Mati~ni broj: " & Mat_Br & vbCrLf
            Del = Del & "Ra~un isplatioca: " & Smetka & vbCrLf
            ' The last line of Del has no trailing vbCrLf, and the KS block matches this. In other
            ' countries, Del stays empty.
            Del = Del & "Sifra detalnosti ispl: " & Dejnost

            CrRept = "plRekapPlataSR"
            StorProc = "pl_RekapPlataSR"
            Tekst = "REKAPITULACIJA POREZA I DOPRINOSA NA LI^NA PRIMANJA"
        End If
        If TekParam.Drzava = "KS" Then
            Del = Del & "TFN: " & Danocen & vbCrLf
            Del = Del & "Numri i identifikimit: " & Mat_Br & vbCrLf
            Del = Del & "Pagues faturën: " & Smetka & vbCrLf
            Del = Del & "Pagesa identifikimit: " & Dejnost

            CrRept = "plRekapPlataKS"
            StorProc = "pl_RekapPlataKS"
            Tekst = "PËRMBLEDHJES DHE KONTRIBUTET E TATIMIT MBI TË ARDHURAT PERSONALE"
        End If
        ' Each of Oe, OeOd and OeDo is looked up on its own. A failed lookup only drops its header
        ' line, and the codes are still sent.
        If Oe <> "" Then
            Dim ObjOrgEd As New BazaOrgEd
            If ObjOrgEd.Podigni(Oe, PodigniOpcii.Postoecki, nizErr2) Then
                Param = Param & "za Org. Ed. " & ObjOrgEd.ImeOE & vbCrLf
            End If
        End If
        If OeOd <> "" Then
            Dim ObjOrgEdd1 As New BazaOrgEd
            If ObjOrgEdd1.Podigni(OeOd, PodigniOpcii.Postoecki, nizErr2) Then
                Param = Param & "Za Org. Ed. od " & ObjOrgEdd1.ImeOE & vbCrLf
            End If
        End If
        If OeDo <> "" Then
            Dim ObjOrgEdd2 As New BazaOrgEd
            If ObjOrgEdd2.Podigni(OeDo, PodigniOpcii.Postoecki, nizErr2) Then
                Param = Param & " do " & ObjOrgEdd2.ImeOE & vbCrLf
            End If
        End If

        ' This runs after the SR and KS branches and overwrites both StorProc and CrRept, so the per-unit
        ' breakdown uses the same procedure in every country. Only Del stays country-specific.
        If PoOrged = DaNe.Da Then
            StorProc = "pl_RekapPlata_PoOrgEd"
            CrRept = "plRekapPlataPoOrged"
        End If

        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()

            .CommandText = StorProc
            ' Firm is never 0 by this point, so the DBNull branch is not taken.
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = 0, DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@GodMes", GodMes))
            .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(Oe = "", DBNull.Value, Konv.ObjVoInt(Oe))))
            .Parameters.Add(New SqlParameter("@Sifra_OeOd", IIf(OeOd = "", DBNull.Value, Konv.ObjVoInt(OeOd))))
            .Parameters.Add(New SqlParameter("@Sifra_OeDo", IIf(OeDo = "", DBNull.Value, Konv.ObjVoInt(OeDo))))
            .Parameters.Add(New SqlParameter("@Sif_RabMesto", IIf(RabMesto = "", DBNull.Value, Konv.ObjVoInt(RabMesto))))
            .Parameters.Add(New SqlParameter("@Sif_progr", IIf(Program = "", DBNull.Value, Konv.ObjVoStr(Program))))
            .Parameters.Add(New SqlParameter("@IskluciProgr", IIf(Iskluci = "", DBNull.Value, Konv.ObjVoStr(Iskluci))))

        End With

        ' Del goes in the fifth argument, where PreglPotvrda passes its empty TekstPodnozje.
        repIzv = New IzvPreglIzvestai(CrRept, StorProc, Tekst, Param, Del, EkranPrinter)
        repIzv.Text = Tekst
        repIzv.OutPutNa = EkranPrinter
        repIzv.PostTekRep(cmd)

        repIzv.Startuvaj()
        ' DaliRekap receives Casovi only after Startuvaj has run.
        repIzv.DaliRekap(Casovi)
        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            repIzv.Show()
        End If

    End Sub


End Class
