' Each shared routine here prepares one payroll report and hands it to an IzvPreglIzvestai form
' for display or output. A routine picks the report layout, stored procedure and title, and
' switches to the "KS" layout and title when TekParam.Drzava is "KS". It builds the Filteri and
' Memo header text from the arguments and from lookups, then fills a stored-procedure SqlCommand
' on the shared connection modPrv.cn with the TekOpc.TimeOutGolem timeout. The form receives the
' command through PostTekRep, then Startuvaj is called, and the form is shown only for the "E" and
' "G" output modes.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class IzvIzvestai


    Public Shared Sub PreglRekapPoProgrami(ByVal EkranPrinter As String, ByVal Firma As Integer, ByVal GodMes As String, _
                                   ByVal wPodred As String, ByVal Oe As String)
        Dim sqlcmdIzvestaj As New SqlClient.SqlCommand
        Dim forma As IzvPreglIzvestai
        Dim ReportName As String
        Dim nazivSPIzvestaj As String, naslovIzvestaj As String, Filteri As String
        Dim Memo As String

        ReportName = "plRekapProgrami" : nazivSPIzvestaj = "pl_RekapProgrami" : naslovIzvestaj = "REKAPITULACIJA NA PLATA"
        Filteri = ""
        Memo = ""
        ' The KS check runs after the defaults are set, so it replaces only the layout and the
        ' title; the stored procedure name stays the same for every country.
        If TekParam.Drzava = "KS" Then
            ReportName = "plRekapProgramiKS" : naslovIzvestaj = "PAGA RADHITIM"
        End If

        If TekParam.Drzava = "KS" Then
            Filteri = Filteri & " për muaj: " & GodMes & vbCrLf
        Else
            Filteri = Filteri & " za mesec: " & GodMes & vbCrLf
        End If

        ' Firma is an Integer, so comparing it to Nothing tests for 0. A zero company code shows
        ' the "VnFirma" message and returns before any command or form is created.
        If Firma = Nothing Then Msg.Por("VnFirma") : Exit Sub

        With sqlcmdIzvestaj
            .Connection = modPrv.cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()

            .CommandText = nazivSPIzvestaj
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = Nothing, DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@GodMes", GodMes))
            .Parameters.Add(New SqlParameter("@GrupirajPo", wPodred))
        End With
        ' EkranPrinter is passed both to the constructor and to OutPutNa. Filteri and Memo are
        ' given to the form as ready-made header text.
        forma = New IzvPreglIzvestai(ReportName, nazivSPIzvestaj, naslovIzvestaj, Filteri, Memo, EkranPrinter)
        forma.Text = naslovIzvestaj
        forma.OutPutNa = EkranPrinter

        forma.PostTekRep(sqlcmdIzvestaj)
        forma.Startuvaj()

        ' For any output mode other than "E" or "G", the form is built and started but this
        ' routine never shows it.
        If EkranPrinter = "E" Or EkranPrinter = "G" Then forma.Show()
    End Sub
    '-------------------------------------------------------------------------------------------------------
    Public Shared Sub PreglProgramiGodMes(ByVal EkranPrinter As String, ByVal Firma As Integer, _
                                       ByVal GodMesOd As String, ByVal GodMesDo As String, _
                                           ByVal Oe As String, ByVal Podred As String, ByVal Program As String, _
                                       ByVal DaliBruto As Boolean, ByVal DaliNeto As Boolean, ByVal DaliPridonesi As Boolean)

        ' Builds a landscape report of programs per person and month over a month range. Optional
        ' org-unit and program filters add lines to Memo, and three flags choose which amount
        ' groups are shown.
        Dim sqlcmdIzvestaj As New SqlClient.SqlCommand
        Dim forma As IzvPreglIzvestai
        Dim ReportName As String
        Dim nazivSPIzvestaj As String, naslovIzvestaj As String, Filteri As String
        Dim Memo As String

        ReportName = "plPreglProgramGodMes" : nazivSPIzvestaj = "pl_PreglProgramGodMes" : naslovIzvestaj = "PREGLED NA PROGRAMI PO LICA I MESECI"
        Filteri = ""
        Memo = ""
        If TekParam.Drzava = "KS" Then
            ReportName = "plPreglProgramGodMesKS" : naslovIzvestaj = "RISHIKIMI I PROGRAMEVE PER PERSONAT DHE MUAJT E"
        End If

        ' An org-unit line goes into Memo only when the code is non-empty and Podigni finds it
        ' with PodigniOpcii.Postoecki. If the lookup fails, the line is left out and the report
        ' still runs.
        If Oe <> "" Then
            Dim OrgEd As New BazaOrgEd
            Dim greska As New Greski
            If OrgEd.Podigni(Oe, PodigniOpcii.Postoecki, greska) Then
                Memo = Memo & "Org. Ed. " & OrgEd.ImeOE & vbCrLf
            End If
        End If

        If TekParam.Drzava = "KS" Then
            Filteri = Filteri & " në muaj: " & GodMesOd & " të muaj: " & GodMesDo & vbCrLf
        Else
            Filteri = Filteri & " od mesec: " & GodMesOd & " do mesec: " & GodMesDo & vbCrLf
        End If


        ' The program lookup uses PodigniOpcii.PostoiNepostoi, unlike the org-unit lookup above.
        ' The Memo line shows the code as typed, followed by the name that was loaded.
        If Program.Trim <> "" Then
            Dim Progr As New BazaProgrami
            Dim greska As New Greski
            If Progr.Podigni(Program, PodigniOpcii.PostoiNepostoi, greska) Then
                Memo = Memo & "Programa: " & Program & " " & Progr.Ime_Progr & vbCrLf
            End If
        End If

        ' This check comes after both lookups, so a zero Firma still runs them before the message
        ' is shown and the routine exits.
        If Firma = Nothing Then Msg.Por("VnFirma") : Exit Sub

        With sqlcmdIzvestaj
            .Connection = modPrv.cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()

            .CommandText = nazivSPIzvestaj
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = Nothing, DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@GodMesOd", GodMesOd))
            .Parameters.Add(New SqlParameter("@GodMesDo", GodMesDo))
            ' An empty Oe goes to the procedure as DBNull, so no org-unit filter is applied. Any
            ' other value is converted to an integer.
            .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(Oe = "", DBNull.Value, Konv.ObjVoInt(Oe))))
            .Parameters.Add(New SqlParameter("@Podred", Podred))
            ' A blank or whitespace-only Program is sent as DBNull. Otherwise the original string
            ' is sent without trimming, so " 12" stays " 12".
            .Parameters.Add(New SqlParameter("@Program", IIf(Program.Trim = "", DBNull.Value, Program)))
            ' Each Boolean flag is encoded as "D" for True or "N" for False. For example,
            ' DaliBruto=True, DaliNeto=False and DaliPridonesi=True send "D", "N", "D".
            .Parameters.Add(New SqlParameter("@PrikaziBruto", IIf(DaliBruto, "D", "N")))
            .Parameters.Add(New SqlParameter("@PrikaziNeto", IIf(DaliNeto, "D", "N")))
            .Parameters.Add(New SqlParameter("@PrikaziPridonesi", IIf(DaliPridonesi, "D", "N")))
        End With
        forma = New IzvPreglIzvestai(ReportName, nazivSPIzvestaj, naslovIzvestaj, Filteri, Memo, EkranPrinter)
        forma.Text = naslovIzvestaj
        forma.OutPutNa = EkranPrinter
        ' Only this routine and the ones for hours and norm output set landscape orientation. The
        ' other routines leave Orientacija at whatever the form uses by default.
        forma.Orientacija = "L"

        forma.PostTekRep(sqlcmdIzvestaj)
        forma.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then forma.Show()
    End Sub
    '-------------------------------------------------------------------------------------------------------------
    Public Shared Sub PreglFileTrezor(ByVal EkranPrinter As String, ByVal Firma As String, ByVal GodMes As String, _
                                 ByVal Folio As String, ByVal Datum As String, ByVal Identif As String, _
                                 ByVal Br As String)

        ' Builds the treasury-file report from pl_FileTrezorSpec while using the rekap-plata
        ' layout. Unlike the routines before it, it does not stop on a missing company.
        Dim sqlcmdIzvestaj As New SqlClient.SqlCommand
        Dim forma As IzvPreglIzvestai
        Dim ReportName As String
        Dim nazivSPIzvestaj As String, naslovIzvestaj As String, Filteri As String
        Dim Memo As String

        ReportName = "plRekapPlata" : nazivSPIzvestaj = "pl_FileTrezorSpec" : naslovIzvestaj = "FILE ZA TREZOR"
        Filteri = "" : Memo = ""
        If TekParam.Drzava = "KS" Then
            ReportName = "plRekapPlataKS" : naslovIzvestaj = "THESARI FAJIL"
        End If

        With sqlcmdIzvestaj
            .Connection = modPrv.cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()

            .CommandText = nazivSPIzvestaj
            ' Here Firma is a string, so an empty value reaches the procedure as DBNull instead of
            ' stopping the routine.
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@GodMes", GodMes))
            .Parameters.Add(New SqlParameter("@Folio", IIf(Folio = "", DBNull.Value, Folio)))
            ' Datum and Br are always converted through Konv; no empty-string branch sends DBNull
            ' for them. Br is sent as @BrCiklus and Identif is sent unchanged.
            .Parameters.Add(New SqlParameter("@Datum", Konv.ObjVoDate(Datum)))
            .Parameters.Add(New SqlParameter("@Identif", Identif))
            .Parameters.Add(New SqlParameter("@BrCiklus", Konv.ObjVoInt(Br)))
        End With

        forma = New IzvPreglIzvestai(ReportName, nazivSPIzvestaj, naslovIzvestaj, Filteri, Memo, EkranPrinter)
        forma.Text = naslovIzvestaj
        forma.OutPutNa = EkranPrinter
        forma.PostTekRep(sqlcmdIzvestaj)
        forma.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then forma.Show()
    End Sub
    '---------------------------------------------------------------------------------------------------------------------
    Public Shared Sub PromenaStaz(ByVal EkranPrinter As String, ByVal Firma As String, ByVal GodMes As String, _
                                  ByVal Oe As String, ByVal ImeOe As String)
        ' Builds the statistical report of employee registrations and deregistrations for one
        ' month, with an optional org unit.
        Dim sqlcmdIzvestaj As New SqlClient.SqlCommand
        Dim forma As IzvPreglIzvestai
        Dim ReportName As String
        Dim nazivSPIzvestaj As String, naslovIzvestaj As String, Filteri As String
        Dim Memo As String

        ReportName = "plPromStaz" : nazivSPIzvestaj = "pl_promenastaz" : naslovIzvestaj = "STATISTI^KI IZVE[TAJ ZA PRIJAVI I ODJAVI NA VRABOTENI"
        Filteri = "" : Memo = ""

        If TekParam.Drzava = "KS" Then
            ReportName = "plPromStazKS" : naslovIzvestaj = "RAPORTI STATISTIKOR PER APLIKIMET DHE HYNI NGA PUNONJESIT"
        End If

        ' An empty company code shows "VnFirma" and exits. This makes the DBNull branch for
        ' @Sifra_Firma below unreachable in this routine.
        If Firma = "" Then Msg.Por("VnFirma") : Exit Sub
        ' ImeOe is used only for the header text, with no trailing line break. The procedure
        ' receives Oe instead.
        If ImeOe <> "" Then Filteri = Filteri & " za Org. Ed. " & ImeOe


        With sqlcmdIzvestaj
            .Connection = modPrv.cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()

            .CommandText = nazivSPIzvestaj
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@GodMes", GodMes))
            ' Oe is sent as the raw string, not converted to an integer as the other routines do
            ' with org-unit codes. An empty Oe is sent as DBNull.
            .Parameters.Add(New SqlParameter("@OrgEd", IIf(Oe = "", DBNull.Value, Oe)))
        End With

        forma = New IzvPreglIzvestai(ReportName, nazivSPIzvestaj, naslovIzvestaj, Filteri, Memo, EkranPrinter)
        forma.Text = naslovIzvestaj
        forma.OutPutNa = EkranPrinter
        forma.PostTekRep(sqlcmdIzvestaj)
        forma.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then forma.Show()
    End Sub


    '-----------------------------------------------------------------------------------------------------------------
    Public Shared Sub RekapSati(ByVal EkranPrinter As String, ByVal Firma As String, _
                                   ByVal RabOd As String, ByVal RabDo As String, _
                                   ByVal DatOd As String, ByVal DatDo As String, _
                                   ByVal OrgEdOd As String, ByVal OrgEdDo As String, _
                                   ByVal Sati As Integer, ByVal NePrijaveni As Boolean)
        ' Builds the landscape recap of payroll hours for a date range, optionally limited to
        ' worker-code and org-unit ranges. A flag switches it to a different procedure.
        Dim sqlcmdIzvestaj As New SqlClient.SqlCommand
        Dim forma As IzvPreglIzvestai

        Dim ReportName As String
        Dim nazivSPIzvestaj As String, naslovIzvestaj As String, Filteri As String
        Dim Orientacija As String
        Dim Memo As String

        ReportName = "plRekapSati" : nazivSPIzvestaj = "pl_RekapSati" : naslovIzvestaj = "REKAPITULAR NA SATI ZA PLATA" : Orientacija = "L"
        Filteri = "" : Memo = ""

        If TekParam.Drzava = "KS" Then
            ReportName = "plRekapSatiKS" : naslovIzvestaj = "RISHIKOJNE MASAT E PAGES"
        End If

        ' The company line in Filteri is written only when Podigni finds the company. It ends with
        ' a line break so the hours line below starts on a new line.
        If Firma <> "" Then
            Dim FirmaBaza As New BazaFirmi
            Dim greska As New Greski
            If FirmaBaza.Podigni(Firma, PodigniOpcii.Postoecki, greska) Then Filteri = Firma & " " & FirmaBaza.ImeFirma & vbCrLf
        End If

        ' Convert.ToDateTime throws a FormatException on an empty or unparseable string. This
        ' routine therefore needs both DatOd and DatDo to be valid dates before anything else is
        ' built. For example, "01.03.2024" and "31.03.2024" give "od 01/03/2024 do 31/03/2024".
        Memo = "od " & Format(System.Convert.ToDateTime(DatOd), "dd/MM/yyyy") _
              & " do " & Format(System.Convert.ToDateTime(DatDo), "dd/MM/yyyy") & vbCrLf
        ' Sati is only printed in the header; it is never added as a command parameter.
        Filteri = Filteri & "Rabotni sati vo mesecot:" & Konv.ObjVoStr(Sati)

        ' NePrijaveni changes only the stored procedure. The layout, title and parameter list stay
        ' the same, so pl_NePrijaveni receives the same seven parameters as pl_RekapSati.
        If NePrijaveni Then
            nazivSPIzvestaj = "pl_NePrijaveni"
        End If

        ' This check runs after the KS check, so it wins. With Drzava "KS" and FirmaOzn
        ' "CALNOREL", the layout is plRekapSatiCALNOREL while the title stays the KS one.
        If TekParam.ZemiStr("FirmaOzn") = "CALNOREL" Then
            ReportName = "plRekapSatiCALNOREL"
        End If

        With sqlcmdIzvestaj
            .Connection = modPrv.cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()

            .CommandText = nazivSPIzvestaj
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            ' Each range bound is optional on its own. An empty bound becomes DBNull, so RabOd="5"
            ' with RabDo="" sends 5 and DBNull.
            .Parameters.Add(New SqlParameter("@Sifra_Rab_Od", IIf(RabOd = "", DBNull.Value, Konv.ObjVoInt(RabOd))))
            .Parameters.Add(New SqlParameter("@Sifra_Rab_Do", IIf(RabDo = "", DBNull.Value, Konv.ObjVoInt(RabDo))))
            .Parameters.Add(New SqlParameter("@Sifra_Oe_Od", IIf(OrgEdOd = "", DBNull.Value, Konv.ObjVoInt(OrgEdOd))))
            .Parameters.Add(New SqlParameter("@Sifra_Oe_Do", IIf(OrgEdDo = "", DBNull.Value, Konv.ObjVoInt(OrgEdDo))))
            .Parameters.Add(New SqlParameter("@Datum_Od", Konv.ObjVoDate(DatOd)))
            .Parameters.Add(New SqlParameter("@Datum_Do", Konv.ObjVoDate(DatDo)))
        End With

        forma = New IzvPreglIzvestai(ReportName, nazivSPIzvestaj, naslovIzvestaj, Filteri, Memo, EkranPrinter)
        forma.Text = naslovIzvestaj
        forma.OutPutNa = EkranPrinter
        forma.Orientacija = Orientacija
        forma.PostTekRep(sqlcmdIzvestaj)
        forma.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then forma.Show()
    End Sub
    '----------------------------------------------------------------------------------------------------------------------
    Public Shared Sub IzrabPoNorma(ByVal EkranPrinter As String, ByVal Firma As String, ByVal DatumOd As String, _
                                   ByVal DatumDo As String, ByVal Oe As String, ByVal Sif_Rabot As String, _
                                   ByVal Zbirno As Boolean, ByVal Nadminati As Boolean)
        ' Builds the landscape report of work done against the norm. Flags choose a summary view
        ' or an over-norm view, each with its own layout and procedure.
        Dim sqlcmdIzvestaj As New SqlClient.SqlCommand
        Dim forma As IzvPreglIzvestai

        Dim ReportName As String
        Dim nazivSPIzvestaj As String, naslovIzvestaj As String, Filteri As String
        Dim Orientacija As String
        Dim Memo As String

        ReportName = "plIzrabPoNorma" : nazivSPIzvestaj = "pl_IzrabPoNorma" : naslovIzvestaj = "PREGLED NA IZRABOTENO PO NORMA"
        Filteri = "" : Memo = ""
        Orientacija = "L"

        If TekParam.Drzava = "KS" Then
            ReportName = "plIzrabPoNormaKS" : naslovIzvestaj = "RISHIKIMI BERE NGA NORMA"
        End If

        ' Zbirno is checked first, so if both flags are set the over-norm view is not used. Both
        ' branches replace the layout set by the KS check. Only the Nadminati branch changes the
        ' title, and it sets the Macedonian title even when Drzava is "KS".
        If Zbirno Then
            ReportName = "plIzrabPoNormaZbirno" : nazivSPIzvestaj = "pl_IzrabPoNormaZbirno"
        ElseIf Nadminati Then
            ReportName = "plIzrabPoNormaNadminati" : nazivSPIzvestaj = "pl_IzrabPoNormaNadminati" : naslovIzvestaj = "PREGLED NA IZRABOTENO POVE]E OD NORMATA"
        End If

        If Firma = "" Then Msg.Por("VnFirma") : Exit Sub

        ' The date line appears only when both dates are given. With only one date the header
        ' shows no period, although that date is still sent to the procedure.
        If DatumOd <> "" AndAlso DatumDo <> "" Then Filteri = "datum od: " & DatumOd & " do: " & DatumDo
        If Oe <> "" Then
            Dim OrgEd As New BazaOrgEd
            Dim greska As New Greski
            ' Memo is set here with "=", not appended, and only when the org unit is found.
            ' Sif_Rabot never appears in the header text.
            If OrgEd.Podigni(Oe, PodigniOpcii.Postoecki, greska) Then Memo = "za organizaciona edinica: " & Oe & " " & OrgEd.ImeOE & vbCrLf
        End If

        With sqlcmdIzvestaj
            .Connection = modPrv.cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()

            .CommandText = nazivSPIzvestaj
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            ' Here, unlike RekapSati, empty dates are allowed and go to the procedure as DBNull.
            .Parameters.Add(New SqlParameter("@DatumOd", IIf(DatumOd = "", DBNull.Value, Konv.ObjVoDate(DatumOd))))
            .Parameters.Add(New SqlParameter("@DatumDo", IIf(DatumDo = "", DBNull.Value, Konv.ObjVoDate(DatumDo))))
            .Parameters.Add(New SqlParameter("@Sif_Rabot", IIf(Sif_Rabot = "", DBNull.Value, Konv.ObjVoInt(Sif_Rabot))))
            .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(Oe = "", DBNull.Value, Konv.ObjVoInt(Oe))))
        End With

        forma = New IzvPreglIzvestai(ReportName, nazivSPIzvestaj, naslovIzvestaj, Filteri, Memo, EkranPrinter)
        forma.Text = naslovIzvestaj
        forma.OutPutNa = EkranPrinter
        forma.Orientacija = Orientacija
        forma.PostTekRep(sqlcmdIzvestaj)
        forma.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then forma.Show()
    End Sub

    '-----------------------------------------------------------------------------------------------------------------
    Public Shared Sub SpecTrezor(ByVal EkranPrinter As String, ByVal Firma As String, ByVal GodMes As String, _
                                   ByVal Folio As String, ByVal Ska As String, ByVal RKB As String, _
                                   ByVal Sto As String, ByVal SamoVolonteri As Boolean)
        ' Builds the treasury salary specification for one month. Folio is optional, and a flag
        ' limits the report to volunteers.
        Dim sqlcmdIzvestaj As New SqlClient.SqlCommand
        Dim forma As IzvPreglIzvestai
        Dim ReportName As String
        Dim nazivSPIzvestaj As String, naslovIzvestaj As String, Filteri As String
        Dim Memo As String

        ReportName = "plSpecTrezor" : nazivSPIzvestaj = "pl_SpecTrezor" : naslovIzvestaj = "S P E C I F I K A C I J A  ZA P L A T A"
        Filteri = "" : Memo = ""

        If TekParam.Drzava = "KS" Then
            ReportName = "plSpecTrezorKS" : naslovIzvestaj = "SPECIFIKIM PER PAGA"
        End If

        With sqlcmdIzvestaj
            .Connection = modPrv.cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()

            .CommandText = nazivSPIzvestaj
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@GodMes", GodMes))
            ' Only Folio and Firma have an empty-to-DBNull mapping. Ska, RKB and Sto are passed as
            ' given, so an empty string reaches the procedure as an empty string, not NULL. Ska is
            ' sent under the name @Smetka.
            .Parameters.Add(New SqlParameter("@Folio", IIf(Folio = "", DBNull.Value, Folio)))
            .Parameters.Add(New SqlParameter("@Smetka", Ska))
            .Parameters.Add(New SqlParameter("@RKB", RKB))
            .Parameters.Add(New SqlParameter("@Sto", Sto))
            ' SamoVolonteri uses the same "D"/"N" encoding as the flags in PreglProgramiGodMes.
            .Parameters.Add(New SqlParameter("@SamoVolonteri", IIf(SamoVolonteri, "D", "N")))
        End With
        forma = New IzvPreglIzvestai(ReportName, nazivSPIzvestaj, naslovIzvestaj, Filteri, Memo, EkranPrinter)
        forma.Text = naslovIzvestaj
        forma.OutPutNa = EkranPrinter

        forma.PostTekRep(sqlcmdIzvestaj)
        forma.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then forma.Show()
    End Sub


    ''' <summary>
    ''' A variant of SpecTrezor that runs pl_SpecTrezorZadr with the same layout but without the Sto
    ''' and volunteer parameters. Its title has no "ZA P L A T A" part.
    ''' </summary>
    Public Shared Sub SpecTrezorZadr(ByVal EkranPrinter As String, ByVal Firma As String, ByVal GodMes As String, _
                                     ByVal Folio As String, ByVal Ska As String, ByVal RKB As String)
        Dim sqlcmdIzvestaj As New SqlClient.SqlCommand
        Dim forma As IzvPreglIzvestai
        Dim ReportName As String
        Dim nazivSPIzvestaj As String, nazivSPGrupirano As String, naslovIzvestaj As String, Filteri As String
        Dim Memo As String

        ' Two procedure names are kept. The command executes nazivSPIzvestaj, while the form is
        ' constructed with nazivSPGrupirano.
        ReportName = "plSpecTrezor" : nazivSPIzvestaj = "pl_SpecTrezorZadr" : nazivSPGrupirano = "pl_SpecTrezor" : naslovIzvestaj = "S P E C I F I K A C I J A "
        Filteri = "" : Memo = ""

        If TekParam.Drzava = "KS" Then
            ReportName = "plSpecTrezorKS" : naslovIzvestaj = "SPECIFIKIM"
        End If

        With sqlcmdIzvestaj
            .Connection = modPrv.cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()

            .CommandText = nazivSPIzvestaj
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@GodMes", GodMes))
            .Parameters.Add(New SqlParameter("@Folio", IIf(Folio = "", DBNull.Value, Folio)))
            .Parameters.Add(New SqlParameter("@Smetka", Ska))
            .Parameters.Add(New SqlParameter("@RKB", RKB))
        End With
        ' The form receives "pl_SpecTrezor" as its procedure name, while the command set through
        ' PostTekRep runs "pl_SpecTrezorZadr".
        forma = New IzvPreglIzvestai(ReportName, nazivSPGrupirano, naslovIzvestaj, Filteri, Memo, EkranPrinter)
        forma.Text = naslovIzvestaj
        forma.OutPutNa = EkranPrinter

        forma.PostTekRep(sqlcmdIzvestaj)
        forma.Startuvaj()
        If EkranPrinter = "E" Or EkranPrinter = "G" Then forma.Show()
    End Sub

End Class
