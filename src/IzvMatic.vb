''' <summary>
''' Builds a listing report for one named table. The table name picks the report title (with
''' Albanian text when TekParam.Drzava is "KS", and Serbian text for a few tables when it is "SR"),
''' the page orientation and the stored procedure that feeds the report. The name also forms the key
''' that is passed to IzvPreglOpst, with a country suffix added. The configured command is handed to
''' the report before it starts, and the form is shown only for screen-type output.
''' </summary>
Public Class IzvMatic


    Public Shared Sub PregledMatic(ByVal EkranPrinter As String, ByVal ImeTabela As String)
        Dim cmd As New SqlClient.SqlCommand
        Dim rep As IzvPreglOpst
        Dim TekRep, CountSp As String

        ' The key is "plPr" plus the table name, so "Firmi" gives "plPrFirmi". The If chain below
        ' compares against this bare key, before any country suffix is added.
        Dim GodLi As String = "plPr" & ImeTabela
        ' This is the default procedure for every table. Only the Rabotnik branch can switch to
        ' another one.
        CountSp = "pl_Matic_Pregled"
        ' Portrait is the default. Only the Firmi and Primateli branches set landscape ("L").
        Dim strOrientacija As String = "P"

        ' Each branch sets the local title first and then overrides it for KS, and for SR in a few
        ' cases. A name with no branch falls to the Else, so "Valuti" gives "PREGLED NA VALUTI".
        If GodLi = "plPrPodGod" Then
            TekRep = "PREGLED NA GODI[NI PARAMETRI"
            If TekParam.Drzava = "KS" Then TekRep = "SHQYRTIMI I PARAMTRAVE VJETORE"
        ElseIf GodLi = "plPrFirmi" Then
            TekRep = "PREGLED NA FIRMI"
            If TekParam.Drzava = "KS" Then TekRep = "VËSHTRIM I KOMPANISË"
            strOrientacija = "L"
        ElseIf GodLi = "plPrPodMes" Then
            TekRep = "PREGLED NA MESE^NI PARAMETRI"
            If TekParam.Drzava = "KS" Then TekRep = "PËRMBLEDHJE Е PARAMETRAVE MUJORЕ"

        ElseIf GodLi = "plPrPrimateli" Then
            TekRep = "PREGLED NA PRIMATELI"
            If TekParam.Drzava = "KS" Then TekRep = "SHQYRTIMI I MARRËSVE TË KONRIBUTEVE"
            strOrientacija = "L"
        ElseIf GodLi = "plPrBanki" Then
            TekRep = "PREGLED NA BANKI"
            If TekParam.Drzava = "KS" Then TekRep = "SHIKO BANKËN"

        ElseIf GodLi = "plPrOpstini" Then
            TekRep = "PREGLED NA OP[TINI"
            If TekParam.Drzava = "KS" Then TekRep = "PASQYRË E BASHKISË"
        ElseIf GodLi = "plPrProgrami" Then
            TekRep = "PREGLED NA PROGRAMI"
            If TekParam.Drzava = "KS" Then TekRep = "VËSHTRIM PROGRAM"
        ElseIf GodLi = "plPrNacinPresmZ" Then
            TekRep = "PREGLED NA NA^INI NA PRESMETKA"
            If TekParam.Drzava = "KS" Then TekRep = "PËRMBLEDHJE E METODAT E LLOGARITJES"
        ElseIf GodLi = "plPrZadrski" Then
            TekRep = "PREGLED NA ZADR[KI"
            If TekParam.Drzava = "KS" Then TekRep = "PEZULLIMI PËRMBLEDHJE E"
        ElseIf GodLi = "plPrZarab" Then
            TekRep = "PREGLED NA ZARABOTKI"
            If TekParam.Drzava = "KS" Then TekRep = "PËRMBLEDHJE E TE ARDHURAVE"
        ElseIf GodLi = "plPrOrgEd" Then
            TekRep = "PREGLED NA ORGANIZACIONI EDINICI"
            If TekParam.Drzava = "KS" Then TekRep = "PASQYRE E NJESIVE ORGANIZATIVE"
        ElseIf GodLi = "plPrKomint" Then
            TekRep = "PREGLED NA KOMINTENTI"
            If TekParam.Drzava = "KS" Then TekRep = "PËRMBLEDHJE E KONSUMATORËT"
        ElseIf GodLi = "plPrRabMesta" Then
            TekRep = "PREGLED NA RABOTNI MESTA"
            If TekParam.Drzava = "KS" Then TekRep = "PUNË NË SHQYRTIM"
        ElseIf GodLi = "plPrStrSprema" Then
            TekRep = "PREGLED NA STRU^NA SPREMA"
            If TekParam.Drzava = "KS" Then
                TekRep = "RISHIKIMI I KUALIFIKIMEVE"
            ElseIf TekParam.Drzava = "SR" Then
                TekRep = "PREGLED STRUČNA SPREMA"
            End If

        ElseIf GodLi = "plPrObrazovanie" Then
            TekRep = "PREGLED NA ZAVR[ENA [KOLA"
            If TekParam.Drzava = "KS" Then TekRep = "ARSIMI RISHIKIMI"
        ElseIf GodLi = "plPrStsRabMesto" Then
            TekRep = "PREGLED NA STSTUS NA RABOTNI MESTA"
            If TekParam.Drzava = "KS" Then
                TekRep = "RISHIKIMI I STATUSIT TEË NJË PUNE"
            ElseIf TekParam.Drzava = "SR" Then
                TekRep = "PREGLED STATUS RADNI MJESTA"
            End If
        ElseIf GodLi = "plPrTipResenijaVrab" Then
            TekRep = "PREGLED NA TIPOVI RE[ENIJA"
            If TekParam.Drzava = "KS" Then
                TekRep = "RISHIKIMI I LLOJET E ZGJIDHJEVE"
            ElseIf TekParam.Drzava = "SR" Then
                TekRep = "PREGLED NA TIPOVI REŠENJA"
            End If
        ElseIf GodLi = "plPrResenijaVrab" Then
            TekRep = "PREGLED NA RE[ENIJA ZA VRABOTENI"
            If TekParam.Drzava = "KS" Then TekRep = "RISHIKIMI I ZGJIDHJEVE PËR PUNONJËSIT"
        ElseIf GodLi = "plPrOprema" Then
            TekRep = "PREGLED NA OPREMA"
            If TekParam.Drzava = "KS" Then TekRep = "PASQYRË E PAJISJEVE"

        ElseIf GodLi = "plPrRabotnik" Then
            ' For the firm marker "PKB", this branch switches to the worker procedure and forces
            ' output "G". Because of the check at the end, "G" also means the form gets shown.
            If TekParam.ZemiStr("FirmaOzn").Trim = "PKB" Then
                CountSp = "pl_Rabotnik_Pregled" : EkranPrinter = "G"
            End If
            TekRep = "PREGLED NA Rabotnici"
            If TekParam.Drzava = "KS" Then TekRep = "SHQYRTIM - TË PUNËSUAR"
        ElseIf GodLi = "plPrOrgEd" Then
            TekRep = "PREGLED NA ORG. EDINICI"
            If TekParam.Drzava = "KS" Then TekRep = "PASQYRE E NJESIVE ORGANIZATIVE"

        ElseIf GodLi = "plPrKritEvalRab" Then
            TekRep = "PREGLED NA KRITERIUMI ZA EVALUACIJA"
            If TekParam.Drzava = "KS" Then TekRep = "RISHIKIMI I KRITEREVE PËR VLERËSIMIN E"
        Else
            TekRep = "PREGLED NA " & UCase(ImeTabela)
        End If

        ' The suffix is added only after the title is chosen, so the comparisons above never see
        ' it. For example, "plPrBanki" under KS becomes "plPrBankiKS". Any country other than KS
        ' or SR keeps the bare key.
        If TekParam.Drzava = "KS" Then GodLi = GodLi & "KS"
        If TekParam.Drzava = "SR" Then GodLi = GodLi & "SR"

        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutStd
            .CommandType = CommandType.StoredProcedure
            .CommandText = CountSp
            ' The bare table name, without the "plPr" prefix or a country suffix, goes to the
            ' procedure as a fixed-length Char(15) parameter.
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", SqlDbType.Char, 15)).Value = ImeTabela
        End With

        rep = New IzvPreglOpst(GodLi, ImeTabela, TekRep, "", "", EkranPrinter)
        rep.Text = TekRep
        rep.OutPutNa = EkranPrinter
        rep.Orientacija = strOrientacija
        ' The command must be given to the report before Startuvaj is called. Title, output target
        ' and orientation are all set before that call too.
        rep.PostTekRep(cmd)
        rep.Startuvaj()

        ' Only "E" and "G" open the form. Any other output value leaves the report unshown after
        ' it starts.
        If EkranPrinter = "E" Or EkranPrinter = "G" Then rep.Show()
    End Sub

End Class
