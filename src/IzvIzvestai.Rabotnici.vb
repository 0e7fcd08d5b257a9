' Builds payroll and staff reports: each shared method turns its filter arguments into a
' stored-procedure call and hands it to an IzvPreglIzvestai viewer. Every method follows the same
' path. It picks a report name, procedure name and title, and swaps the report and title when
' TekParam.Drzava is "KS" (and, in one method, "SR"). It builds the header texts pod and copy,
' some of them from BazaOrgEd or BazaIsplati lookups. It fills a SqlCommand on the shared
' connection cn with TekOpc.TimeOutGolem as timeout, then passes the names, texts and output
' target to the viewer's constructor, gives it the command through PostTekRep and calls Startuvaj.
Partial Public Class IzvIzvestai

    ''' <summary>
    ''' Summary report of salary payments for one company, optionally narrowed to one unit, one
    ''' worker and one payment type. The dates go to the procedure as the raw strings received,
    ''' without conversion.
    ''' </summary>
    Public Shared Sub IsplataObvrznikZbirno(ByVal EkranPrinter As String, _
                                         ByVal Firma As String, _
                                         ByVal Sifra_RAb As String, _
                                         ByVal DatumOd As String, _
                                         ByVal DatumDo As String, _
                                         ByVal Sifra_Oe As String, _
                                         ByVal Vid_Isplata As String)

        Dim Titl, Tex, StorProc, CrRept, pod, copy As String
        Dim cmd As New System.data.SqlClient.SqlCommand
        Dim IzvP As IzvPreglIzvestai

        CrRept = "plIsplataObvrznikZbirno"
        StorProc = "pl_IsplataNaObvrznikZbirno"
        Titl = "PODATOCI ZA ISPLATATA NA PLATA NA OBVRZNIKOT"

        pod = ""
        copy = ""

        ' For KS only the report and title change; the procedure StorProc stays the same for every
        ' country.
        If TekParam.Drzava = "KS" Then
            CrRept = "plIsplataObvrznikZbirnoKS"
            Titl = "TE DHENAT E PAGESES SE PAGES SE TATIMPAGUESIT"
        End If

        ' The company is the only required filter. Without it a message keyed "VnFirma" is shown
        ' and no command or viewer is created.
        If Firma = "" Then
            Msg.Por("VnFirma") : Exit Sub
        End If

        Dim gri As Greski
        Dim ff As BazaIsplati
        ' The payment-type lookup only changes the title, and only when Podigni returns True. If
        ' the code is not found, the generic title stays and the code is still sent as
        ' @Sif_Isplata.
        If Vid_Isplata <> "" Then
            ff = New BazaIsplati
            If ff.Podigni(Vid_Isplata, PodigniOpcii.PostoiNepostoi, gri) Then
                Titl = "PODATOCI ZA ISPLATA NA " + ff.Vid_Isplata.ToUpper() + " NA OBVRZNIKOT"
            End If
        End If

        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = System.Data.CommandType.StoredProcedure
            .Parameters.Clear()
            ' CommandText takes the procedure name StorProc. The report name CrRept reaches
            ' IzvPreglIzvestai only through its constructor.
            .CommandText = StorProc

            ' IIf evaluates both of its value arguments before choosing one, so Konv.ObjVoInt runs
            ' even when the string is empty. An empty filter is sent as DBNull, which leaves that
            ' filter open in the procedure call.
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(Sifra_Oe = "", DBNull.Value, Konv.ObjVoInt(Sifra_Oe))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", IIf(Sifra_RAb = "", DBNull.Value, Konv.ObjVoInt(Sifra_RAb))))
            .Parameters.Add(New SqlClient.SqlParameter("@Datum_Od", DatumOd))
            .Parameters.Add(New SqlClient.SqlParameter("@Datum_Do", DatumDo))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Isplata", IIf(Vid_Isplata = "", DBNull.Value, Vid_Isplata)))


        End With

        ' The same title goes both to the constructor and to Text. EkranPrinter goes both to the
        ' constructor and to OutPutNa. PostTekRep receives the command before Startuvaj is called,
        ' in this order in every method here.
        IzvP = New IzvPreglIzvestai(CrRept, StorProc, Titl, pod, copy, EkranPrinter)
        IzvP.Text = Titl
        IzvP.OutPutNa = EkranPrinter
        IzvP.PostTekRep(cmd)
        IzvP.Startuvaj()

        ' Only the output targets "E" and "G" open the viewer window. Any other value still runs
        ' Startuvaj but never calls Show.
        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            IzvP.Show()
        End If

    End Sub

    ''' <summary>
    ''' Report of service-length changes. Here the company arrives as an Integer, so 0 rather than
    ''' an empty string marks it as missing.
    ''' </summary>
    Public Shared Sub PreglIzvStaz(ByVal EkranPrinter As String, _
                                               ByVal Firma As Integer, _
                                               ByVal DatumOd As String, _
                                               ByVal DatumDo As String, _
                                               ByVal Oe As String)
        Dim Titl, Tex, StorProc, CrRept, pod, copy As String
        Dim cmd As New System.data.SqlClient.SqlCommand
        Dim IzvP As IzvPreglIzvestai

        CrRept = "plIzvStaz"
        StorProc = "pl_IzvStaz"
        Titl = "IZVE[TAJ ZA PROMENA NA STA@"
        pod = ""
        copy = ""

        ' The two country checks are independent. For "KS" the first block applies, for "SR" the
        ' second, and any other value keeps the default report and title.
        If TekParam.Drzava = "KS" Then
            CrRept = "plIzvStazKS"
            Titl = "RAPORTOJNE PER TE NDRYSHUAR SHERBIMIN"
        End If

        If TekParam.Drzava = "SR" Then
            CrRept = "plIzvStazSR"
            Titl = "Izvestaj za promena staža"
        End If


        If Firma = 0 Then
            Msg.Por("VnFirma") : Exit Sub
        End If


        Dim gri As Greski

        Dim ff As BazaOrgEd
        ' PodigniOpcii.Postoecki is used for the unit lookup. The unit name is added to pod only
        ' when Podigni returns True, so an unknown code leaves the header without a unit line
        ' while still filtering by that code.
        If Oe <> "" Then
            ff = New BazaOrgEd
            If ff.Podigni(Oe, PodigniOpcii.Postoecki, gri) Then
                pod = pod + "za Org. Ed. " + ff.ImeOE + vbCrLf
            End If
        End If


        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = System.Data.CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = StorProc

            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = 0, DBNull.Value, Konv.ObjVoInt(Firma))))
            ' If, unlike IIf, evaluates only the chosen branch, so Convert.ToDateTime never sees
            ' an empty string. A non-empty string that does not parse under the current culture
            ' throws FormatException before any viewer is created.
            .Parameters.Add(New SqlClient.SqlParameter("@DatumOd", If(DatumOd = "", DBNull.Value, CObj(Convert.ToDateTime(DatumOd)))))
            .Parameters.Add(New SqlClient.SqlParameter("@DatumDo", If(DatumDo = "", DBNull.Value, CObj(Convert.ToDateTime(DatumDo)))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(Oe = "", DBNull.Value, Konv.ObjVoInt(Oe))))

        End With

        IzvP = New IzvPreglIzvestai(CrRept, StorProc, Titl, pod, copy, EkranPrinter)
        IzvP.Text = Titl
        IzvP.OutPutNa = EkranPrinter
        IzvP.PostTekRep(cmd)
        IzvP.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            IzvP.Show()
        End If

    End Sub


    ''' <summary>
    ''' Card report of other payments between two year-month values. Payment type, unit and worker
    ''' filters are optional.
    ''' </summary>
    Public Shared Sub KartDrIsplati(ByVal EkranPrinter As String, _
                                               ByVal Firma As String, _
                                               ByVal GodMesOd As String, _
                                               ByVal GodMesDo As String, _
                                               ByVal Sif_Isplata As String, _
                                               ByVal Sifra_Oe As String, _
                                               ByVal Sif_Rabot As String)

        Dim Titl, Tex, StorProc, CrRept, pod, copy As String
        Dim cmd As New System.data.SqlClient.SqlCommand
        Dim IzvP As IzvPreglIzvestai

        CrRept = "plKartDrIsplati"
        StorProc = "pl_Kartdrisplati"
        Titl = "KARTICA NA DRUGI ISPLATI"
        pod = ""
        copy = ""


        If TekParam.Drzava = "KS" Then
            CrRept = "plKartDrIsplatiKS"
            Titl = "PAGESA ME KARTE TE TJERA"
        End If

        Dim ff As BazaOrgEd
        Dim gri As Greski

        ' The period line is written into pod before the company check, with GodMesOd and GodMesDo
        ' as given. For example, "X" and "Y" give "Od: X Do: Y" followed by a line break.
        pod = "Od: " & GodMesOd & " Do: " & GodMesDo & vbCrLf

        If Firma = "" Then
            Msg.Por("VnFirma") : Exit Sub
        End If

        If Sifra_Oe <> "" Then
            ff = New BazaOrgEd
            If ff.Podigni(Sifra_Oe, PodigniOpcii.Postoecki, gri) Then
                pod = pod & "za organizaciona edinica: " & Sifra_Oe & " " & ff.ImeOE & vbCrLf
            End If
        End If


        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = System.Data.CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = StorProc

            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMesOd", GodMesOd))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMesDo", GodMesDo))
            ' The empty test uses the trimmed value, so a code of only spaces is sent as DBNull.
            ' Any other code is passed through Konv.ObjVoStr untrimmed.
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Isplata", IIf(Sif_Isplata.Trim = "", DBNull.Value, Konv.ObjVoStr(Sif_Isplata))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(Sifra_Oe = "", DBNull.Value, Konv.ObjVoInt(Sifra_Oe))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", IIf(Sif_Rabot = "", DBNull.Value, Konv.ObjVoInt(Sif_Rabot))))

        End With

        IzvP = New IzvPreglIzvestai(CrRept, StorProc, Titl, pod, copy, EkranPrinter)
        IzvP.Text = Titl
        IzvP.OutPutNa = EkranPrinter
        IzvP.PostTekRep(cmd)
        IzvP.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            IzvP.Show()
        End If

    End Sub




    ''' <summary>
    ''' Lists the operations defined per article within an optional article-code range. It has no
    ''' company filter and no company check.
    ''' </summary>
    Public Shared Sub DefOperacListaArt(ByVal EkranPrinter As String, _
                                        ByVal Sifra_ArtOd As String, _
                                        ByVal Sifra_ArtDo As String)

        Dim Titl, Tex, StorProc, CrRept, pod, copy, Orient As String
        Dim cmd As New System.data.SqlClient.SqlCommand
        Dim IzvP As IzvPreglIzvestai


        CrRept = "plOperacListaArt"
        StorProc = "pl_OperacListaArt"
        Titl = "PREGLED NA DEFINIRANI OPERACII PO ARTIKLI"
        pod = ""
        copy = ""
        Orient = "P"


        If TekParam.Drzava = "KS" Then
            CrRept = "plOperacListaArtKS"
            Titl = "PASQYRE E VEPRIMEVE TE PERCAKTUARA PER MALLRAT"
        End If

        ' The range header is built piece by piece. "100" and "200" give "od: 100 do: 200", while
        ' only an upper bound of "200" gives " do: 200" with a leading space.
        If Sifra_ArtOd <> "" Then
            pod = pod & "od: " & Sifra_ArtOd
        End If

        If Sifra_ArtDo <> "" Then
            pod = pod & " do: " & Sifra_ArtDo
        End If

        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = System.Data.CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = StorProc
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_ArtOd", IIf(Sifra_ArtOd = "", DBNull.Value, Sifra_ArtOd)))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_ArtDo", IIf(Sifra_ArtDo = "", DBNull.Value, Sifra_ArtDo)))
        End With

        IzvP = New IzvPreglIzvestai(CrRept, StorProc, Titl, pod, copy, EkranPrinter)
        IzvP.Text = Titl
        IzvP.OutPutNa = EkranPrinter
        ' This is the only method here that sets Orientacija, fixing it to "P"; the others leave
        ' the viewer's own setting.
        IzvP.Orientacija = Orient

        IzvP.PostTekRep(cmd)
        IzvP.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            IzvP.Show()
        End If

    End Sub

    ''' <summary>
    ''' Pay list for a company over a month range. The unit name goes into copy, while the period
    ''' and a fixed institution line go into pod.
    ''' </summary>
    Public Shared Sub PreglPlSpisok(ByVal EkranPrinter As String, _
                                               ByVal Firma As Integer, _
                                               ByVal GodMesOd As String, _
                                               ByVal GodMesDo As String, _
                                               ByVal Oe As String)
        Dim Titl, Tex, StorProc, CrRept, pod, copy As String
        Dim cmd As New System.data.SqlClient.SqlCommand
        Dim IzvP As IzvPreglIzvestai

        CrRept = "plPrimVrab"
        StorProc = "pl_PlatenSpisok"
        Titl = "PLATEN SPISOK"
        pod = ""
        copy = ""

        If TekParam.Drzava = "KS" Then
            CrRept = "plPrimVrabKS"
            Titl = "PAGESE LISTE"
        End If

        Dim gri As Greski

        Dim ff As BazaOrgEd
        If Oe <> "" Then
            ff = New BazaOrgEd
            If ff.Podigni(Oe, PodigniOpcii.Postoecki, gri) Then
                copy = copy + "Org. Ed. " + ff.ImeOE + vbCrLf
            End If
        End If

        ' The period wording follows the country. In both branches the text begins with a space
        ' and ends with a line break, so the fixed line appended next starts on its own line.
        If TekParam.Drzava = "KS" Then
            pod = pod + " në muaj: " + GodMesOd + " të muaj: " + GodMesDo + vbCrLf
        Else
            pod = pod + " od mesec: " + GodMesOd + " do mesec: " + GodMesDo + vbCrLf
        End If


        pod = pod + " Buxetski korisnik Primer Ustanova- Primer Grad"

        If Firma = 0 Then
            Msg.Por("VnFirma") : Exit Sub
        End If


        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = System.Data.CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = StorProc
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = 0, DBNull.Value, Konv.ObjVoInt(Firma))))
            ' The start month is sent under the name @GodMes, not @GodMesOd, and the end month as
            ' @GodMesDo.
            .Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMesOd))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMesDo", GodMesDo))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(Oe = "", DBNull.Value, Konv.ObjVoInt(Oe))))
        End With

        IzvP = New IzvPreglIzvestai(CrRept, StorProc, Titl, pod, copy, EkranPrinter)
        IzvP.Text = Titl
        IzvP.OutPutNa = EkranPrinter
        IzvP.PostTekRep(cmd)
        IzvP.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            IzvP.Show()
        End If

    End Sub

    ''' <summary>
    ''' Form F-1 salary calculation. It uses the same report as the pay list but a separate
    ''' procedure, and it adds razdel and rkb to both the header and the parameters.
    ''' </summary>
    Public Shared Sub PreglObrf1(ByVal EkranPrinter As String, _
                                               ByVal Firma As Integer, _
                                               ByVal GodMesOd As String, _
                                               ByVal GodMesDo As String, _
                                               ByVal Oe As String, _
                                               ByVal razdel As String, _
                                               ByVal rkb As String)
        Dim Titl, Tex, StorProc, CrRept, pod, copy As String
        Dim cmd As New System.data.SqlClient.SqlCommand
        Dim IzvP As IzvPreglIzvestai

        CrRept = "plPrimVrab"
        StorProc = "pl_PlatenSpisokObrf1"
        ' The month is part of the default title only. The "KS" branch below replaces the whole
        ' title, so there the month appears only through pod.
        Titl = "PRESMETKA NA PLATA ZA MESEC " + GodMesOd
        pod = ""
        copy = ""

        If TekParam.Drzava = "KS" Then
            CrRept = "plPrimVrabKS"
            Titl = "FORME F1"
        End If

        Dim gri As Greski

        Dim ff As BazaOrgEd
        If Oe <> "" Then
            ff = New BazaOrgEd
            If ff.Podigni(Oe, PodigniOpcii.Postoecki, gri) Then
                copy = copy + "Org. Ed. " + ff.ImeOE + vbCrLf
            End If
        End If

        ' For "KS", pod gets the month prefix with no trailing break, so the fixed institution
        ' text follows on the same line.
        If TekParam.Drzava = "KS" Then
            pod = pod + " në muaj:: " + GodMesOd
        End If


        pod = pod + "Primer Ustanova- Primer Grad" & " razdel " & razdel & " RKB " & rkb


        ' copy ends up as the optional unit line followed by the form label. With no unit found it
        ' holds only "Obrazec F-1".
        copy = copy & "Obrazec F-1"

        If Firma = 0 Then
            Msg.Por("VnFirma") : Exit Sub
        End If

        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = System.Data.CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = StorProc
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = 0, DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMesOd))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMesDo", GodMesDo))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(Oe = "", DBNull.Value, Konv.ObjVoInt(Oe))))
            ' razdel and rkb are sent as given, so an empty string reaches the procedure as an
            ' empty string rather than DBNull.
            .Parameters.Add(New SqlClient.SqlParameter("@Razdel", razdel))
            .Parameters.Add(New SqlClient.SqlParameter("@RKB", rkb))
        End With

        IzvP = New IzvPreglIzvestai(CrRept, StorProc, Titl, pod, copy, EkranPrinter)
        IzvP.Text = Titl
        IzvP.OutPutNa = EkranPrinter
        IzvP.PostTekRep(cmd)
        IzvP.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            IzvP.Show()
        End If

    End Sub

    ''' <summary>
    ''' Active workers for one year-month. Zbirno = "D" selects the summary procedure, and Podred is
    ''' passed straight through as a parameter.
    ''' </summary>
    Public Shared Sub PreglAktRabotniciPoMeseci(ByVal EkranPrinter As String, _
                                                ByVal Sifra_Firma As String, _
                                                ByVal Sifra_Oe As String, _
                                                ByVal GodMes As String, _
                                                ByVal Podred As String, _
                                                ByVal Zbirno As String)
        Dim Titl, Tex, StorProc, CrRept, pod, copy As String
        Dim cmd As New System.data.SqlClient.SqlCommand
        Dim IzvP As IzvPreglIzvestai

        CrRept = "plAktRabotGodMes"
        StorProc = "pl_AktRabotGodMes"
        Titl = "PREGLED NA AKTIVNI VRABOTENI"
        pod = ""
        copy = ""

        If TekParam.Drzava = "KS" Then
            CrRept = "plAktRabotGodMesKS"
            Titl = "SHQYRTIMI I PUNONJESVE AKTIVE"
        End If

        ' The month goes into copy with wording chosen by country.
        If TekParam.Drzava = "KS" Then
            copy = "për muaj: " & GodMes
        Else
            copy = "za mesec: " & GodMes
        End If

        If Sifra_Oe <> "" Then
            pod = "za organizaciona edinica: " & Sifra_Oe & " " & vbCrLf
        End If

        ' Only the procedure changes for the summary variant. CrRept stays the same, so both
        ' procedures feed the same report layout.
        If Zbirno = "D" Then
            StorProc = "pl_AktRabotGodMesZB"
        End If

        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = System.Data.CommandType.StoredProcedure
            .Parameters.Clear()

            .CommandText = StorProc
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Sifra_Firma = "", DBNull.Value, Konv.ObjVoInt(Sifra_Firma))))
            ' Unlike the other methods, the unit code is sent as the raw string rather than
            ' through Konv.ObjVoInt. The header shows only the code, without a lookup of the unit
            ' name.
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(Sifra_Oe = "", DBNull.Value, Sifra_Oe)))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMes))
            .Parameters.Add(New SqlClient.SqlParameter("@Podred", Podred))

        End With

        IzvP = New IzvPreglIzvestai(CrRept, StorProc, Titl, pod, copy, EkranPrinter)
        IzvP.Text = Titl
        IzvP.OutPutNa = EkranPrinter
        IzvP.PostTekRep(cmd)
        IzvP.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            IzvP.Show()
        End If

    End Sub

    ''' <summary>
    ''' Lists workers changed within a date range, optionally limited to a unit and a worker-code
    ''' range. There is no company argument and no company check.
    ''' </summary>
    Public Shared Sub IzmenetiRabotnici(ByVal EkranPrinter As String, _
                                        ByVal DatumOd As String, _
                                        ByVal DatumDo As String, _
                                        ByVal Sifra_Oe As String, _
                                        ByVal Sifra_Rab_Od As String, _
                                        ByVal Sifra_Rab_Do As String)

        Dim Titl, Tex, StorProc, CrRept, pod, copy As String
        Dim cmd As New System.data.SqlClient.SqlCommand
        Dim IzvP As IzvPreglIzvestai


        ' Both branches leave the report name as a single space; only the title differs by
        ' country.
        CrRept = " "
        StorProc = "pl_ListIzmenetiRabotnici"
        Titl = "IZMENETI RABOTNICI VO PEROID"
        pod = ""
        copy = ""

        If TekParam.Drzava = "KS" Then
            CrRept = " "
            Titl = "PUNETORET MODIFIKUARA NE PERIUDHEN"
        End If

        ' Konv.ObjVoDate is applied to the date strings only for this header text. The parameters
        ' below convert them separately with Convert.ToDateTime.
        copy = copy & "PERIOD OD: " & Konv.ObjVoDate(DatumOd) & " DO " & Konv.ObjVoDate(DatumDo) & vbCrLf

        If Sifra_Oe.Trim() <> "" Then
            pod = "ORGANIZACIONA EDINICA:" & Sifra_Oe & vbCrLf
        End If

        If Sifra_Rab_Od.Trim() <> "" Then
            pod = pod & "Od Rabotnik: " & Sifra_Rab_Od
        End If


        If Sifra_Rab_Do <> "" Then
            pod = pod & "Do Rabotnik: " & Sifra_Rab_Do
        End If

        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = System.Data.CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = StorProc
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(Sifra_Oe = "", DBNull.Value, Konv.ObjVoInt(Sifra_Oe))))
            .Parameters.Add(New SqlClient.SqlParameter("@DatumOd", If(DatumOd = "", DBNull.Value, CObj(Convert.ToDateTime(DatumOd)))))
            ' The upper date is moved forward one day, so the value sent is midnight at the start
            ' of the day after DatumDo rather than midnight at the start of DatumDo itself.
            .Parameters.Add(New SqlClient.SqlParameter("@DatumDo", If(DatumDo = "", DBNull.Value, CObj(Convert.ToDateTime(DatumDo).AddDays(1)))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Rab_Od", IIf(Sifra_Rab_Od = "", DBNull.Value, Sifra_Rab_Od)))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Rab_Do", IIf(Sifra_Rab_Do = "", DBNull.Value, Sifra_Rab_Do)))
        End With

        ' Trimming removes the trailing line breaks and any outer spaces that the header building
        ' leaves at the ends of pod and copy.
        IzvP = New IzvPreglIzvestai(CrRept, StorProc, Titl, pod.Trim(), copy.Trim(), EkranPrinter)
        IzvP.Text = Titl
        IzvP.OutPutNa = EkranPrinter

        IzvP.PostTekRep(cmd)
        IzvP.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            IzvP.Show()
        End If

    End Sub

End Class
