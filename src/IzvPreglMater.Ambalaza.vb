' Passes option values from callers into the Crystal Reports document held in oRpt. Each method
' checks sOutput first and acts only for the codes E, P, G and XLS; for any other code it returns
' without touching the report. Inside that check, each value is wrapped in a
' ParameterDiscreteValue, placed in the shared pvCollection and applied to a named parameter
' field, so oRpt must already hold a report that defines those parameters before any of these
' methods runs. ZalKontrSer can also change the report's first sort field, and ZBT turns a DaNe
' choice into a one-letter code.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports Word = Microsoft.Office.Interop.Word ' add reference to Word
Imports Excel = Microsoft.Office.Interop.Excel 
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Partial Public Class IzvPreglMater
    Inherits IzvPreglOpst

    ''' <summary>
    ''' Sets the string parameters PrikRazlC and RokKontr, clearing pvCollection before each Add so
    ''' that each field gets exactly one current value.
    ''' </summary>
    Sub PRNal(ByVal PrikRazlCena As String, ByVal RokKontr As String)
        ' The same four output codes guard every method here; with any other sOutput, the report
        ' parameters keep whatever values they already had.
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            ' In VB, Dim a, b As New T creates a separate instance for each name, so PrikRazlC and
            ' RK are distinct objects.
            Dim PrikRazlC, RK As New ParameterDiscreteValue
            PrikRazlC.Value = PrikRazlCena
            pvCollection.Clear()
            pvCollection.Add(PrikRazlC)
            oRpt.DataDefinition.ParameterFields("PrikRazlC").ApplyCurrentValues(pvCollection)
            ' =================================
            RK.Value = RokKontr
            pvCollection.Clear()
            pvCollection.Add(RK)
            oRpt.DataDefinition.ParameterFields("RokKontr").ApplyCurrentValues(pvCollection)
        End If
    End Sub
    ''' <summary>
    ''' Applies PrikKolic and Podr to the report parameters of the same names, in that order.
    ''' </summary>
    Sub PPSofMag(ByVal PrikKolic As String, ByVal Podr As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim PrikKolp As New ParameterDiscreteValue
            Dim PodrDisc As New ParameterDiscreteValue
            PrikKolp.Value = PrikKolic
            pvCollection.Clear()
            pvCollection.Add(PrikKolp)
            oRpt.DataDefinition.ParameterFields("PrikKolic").ApplyCurrentValues(pvCollection)
            PodrDisc.Value = Podr
            pvCollection.Clear()
            pvCollection.Add(PodrDisc)
            oRpt.DataDefinition.ParameterFields("Podr").ApplyCurrentValues(pvCollection)
        End If
    End Sub

    ''' <summary>
    ''' Inside this method the name PrikKolic refers to the String argument, not to the method
    ''' itself.
    ''' </summary>
    Sub PrikKolic(ByVal PrikKolic As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim PrikKolp As New ParameterDiscreteValue
            PrikKolp.Value = PrikKolic
            pvCollection.Add(PrikKolp)
            oRpt.DataDefinition.ParameterFields("PrikKolic").ApplyCurrentValues(pvCollection)

        End If
    End Sub

    Sub NeispArtNar(ByVal sStPoOrgEd As String, ByVal sZbPoArt As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim prStPoOrgEd As New ParameterDiscreteValue
            Dim prZbPoArt As New ParameterDiscreteValue
            prStPoOrgEd.Value = sStPoOrgEd
            pvCollection.Clear()
            pvCollection.Add(prStPoOrgEd)
            ' The report parameter names drop the s prefix of the arguments: sStPoOrgEd goes to
            ' StPoOrgEd and sZbPoArt goes to ZbPoArt.
            oRpt.DataDefinition.ParameterFields("StPoOrgEd").ApplyCurrentValues(pvCollection)
            prZbPoArt.Value = sZbPoArt
            pvCollection.Clear()
            pvCollection.Add(prZbPoArt)
            oRpt.DataDefinition.ParameterFields("ZbPoArt").ApplyCurrentValues(pvCollection)
        End If
    End Sub
    ''' <summary>
    ''' pvCollection is cleared before each value, so each parameter is applied with its own
    ''' value only.
    ''' </summary>
    Sub ZalKontrSer(ByVal SoStavki As String, ByVal sPrikPakuv As String, ByVal sPrikTezina As String, ByVal ImeCena As String, ByVal Podred As String, ByVal PrikUL As String, ByVal PrikVredn As String, ByVal sPrikLok As String, ByVal sPocSo As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim prZalSli As New ParameterDiscreteValue
            Dim SoStavkiP As New ParameterDiscreteValue
            Dim PrikPakuv As New ParameterDiscreteValue
            Dim PrikTeziP As New ParameterDiscreteValue
            Dim PodredP As New ParameterDiscreteValue
            Dim PrikULP As New ParameterDiscreteValue
            Dim PrikVrednP As New ParameterDiscreteValue
            Dim PrikLokP As New ParameterDiscreteValue
            Dim sPocSoGP As New ParameterDiscreteValue
            SoStavkiP.Value = SoStavki
            pvCollection.Clear()
            pvCollection.Add(SoStavkiP)
            oRpt.DataDefinition.ParameterFields("SoStavki").ApplyCurrentValues(pvCollection)
            PrikPakuv.Value = sPrikPakuv
            pvCollection.Clear()
            pvCollection.Add(PrikPakuv)
            oRpt.DataDefinition.ParameterFields("PrikPakuv").ApplyCurrentValues(pvCollection)
            PrikTeziP.Value = sPrikTezina
            pvCollection.Clear()
            pvCollection.Add(PrikTeziP)
            oRpt.DataDefinition.ParameterFields("PrikTezina").ApplyCurrentValues(pvCollection)
            PodredP.Value = Podred
            pvCollection.Clear()
            pvCollection.Add(PodredP)
            oRpt.DataDefinition.ParameterFields("Podred").ApplyCurrentValues(pvCollection)
            PrikULP.Value = PrikUL
            pvCollection.Clear()
            pvCollection.Add(PrikULP)
            oRpt.DataDefinition.ParameterFields("PrikUL").ApplyCurrentValues(pvCollection)
            PrikVrednP.Value = PrikVredn
            pvCollection.Clear()
            pvCollection.Add(PrikVrednP)
            oRpt.DataDefinition.ParameterFields("PrikVredn").ApplyCurrentValues(pvCollection)
            PrikLokP.Value = sPrikLok
            pvCollection.Clear()
            pvCollection.Add(PrikLokP)
            oRpt.DataDefinition.ParameterFields("PrikLok").ApplyCurrentValues(pvCollection)
            sPocSoGP.Value = sPocSo
            pvCollection.Clear()
            pvCollection.Add(sPocSoGP)
            ' The argument sPocSo is applied to the parameter named SoGrPodg, not to a parameter
            ' that matches its own name.
            oRpt.DataDefinition.ParameterFields("SoGrPodg").ApplyCurrentValues(pvCollection)

            ' Podred is both passed to the report above and tested here; only the value "A"
            ' re-sorts the report by the imeart column in ascending order, and any other value
            ' leaves the sort order the report already has.
            If Podred = "A" Then

                Dim LocField As FieldDefinition
                LocField = oRpt.Database.Tables(1).Fields("imeart")

                ' This replaces the first entry of SortFields rather than adding a new one, so the
                ' report must already define at least one sort field, and the table at index 1
                ' must contain a field named imeart.
                oRpt.DataDefinition.SortFields(0).Field = LocField
                oRpt.DataDefinition.SortFields(0).SortDirection = SortDirection.AscendingOrder
            End If

        End If
    End Sub

    ''' <summary>
    ''' Passes two Decimal amounts to the parameters PrethZadolz and PrethRazdolz; the values are
    ''' assigned as Decimal, with no conversion to strings.
    ''' </summary>
    Sub KartGAmbalaza(ByVal PrethZadolz As Decimal, ByVal PrethRazdolz As Decimal)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim prPrZaduz As New ParameterDiscreteValue
            Dim prprRaduz As New ParameterDiscreteValue

            ' Clearing first drops any values left in the shared collection by an earlier call.
            pvCollection.Clear()

            prPrZaduz.Value = PrethZadolz
            pvCollection.Add(prPrZaduz)
            oRpt.DataDefinition.ParameterFields("PrethZadolz").ApplyCurrentValues(pvCollection)
            ' =================================
            prprRaduz.Value = PrethRazdolz
            ' Clearing again leaves PrethRazdolz as the only value applied.
            pvCollection.Clear()
            pvCollection.Add(prprRaduz)
            oRpt.DataDefinition.ParameterFields("PrethRazdolz").ApplyCurrentValues(pvCollection)

        End If
    End Sub

    ''' <summary>
    ''' Sets only the KojaAmb parameter; AmbKartKom sets a parameter with the same name together
    ''' with three others.
    ''' </summary>
    Sub SostGAmbalaza(ByVal KojaAmb As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim pKojaAmb As New ParameterDiscreteValue

            pvCollection.Clear()

            pKojaAmb.Value = KojaAmb
            pvCollection.Add(pKojaAmb)
            oRpt.DataDefinition.ParameterFields("KojaAmb").ApplyCurrentValues(pvCollection)

        End If
    End Sub

    Sub AmbKartKom(ByVal KojaAmb As String, ByVal Stavki As String, ByVal PoDatum As String, ByVal PoKomint As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            ' Three separate instances are created on this line, one for each name.
            Dim prKojaAmb, prPoDatum, prPoKomint As New ParameterDiscreteValue
            Dim prStavki As New ParameterDiscreteValue

            ' Clearing drops values left by earlier calls. The collection is cleared again before
            ' each later value, so every parameter receives its own value only.
            pvCollection.Clear()

            prKojaAmb.Value = KojaAmb
            pvCollection.Add(prKojaAmb)
            ' The parameters are applied in the order KojaAmb, Stavki, PoDatum, PoKomint, and each
            ' ApplyCurrentValues call sets that field's current values from the collection as it
            ' stands at that moment.
            oRpt.DataDefinition.ParameterFields("KojaAmb").ApplyCurrentValues(pvCollection)
            ' =================================
            prStavki.Value = Stavki
            pvCollection.Clear()
            pvCollection.Add(prStavki)
            oRpt.DataDefinition.ParameterFields("Stavki").ApplyCurrentValues(pvCollection)
            ' =================================
            prPoDatum.Value = PoDatum
            pvCollection.Clear()
            pvCollection.Add(prPoDatum)
            oRpt.DataDefinition.ParameterFields("PoDatum").ApplyCurrentValues(pvCollection)
            ' =================================
            prPoKomint.Value = PoKomint
            pvCollection.Clear()
            pvCollection.Add(prPoKomint)
            oRpt.DataDefinition.ParameterFields("PoKomint").ApplyCurrentValues(pvCollection)

        End If
    End Sub
    ''' <summary>
    ''' Inside this method the name ZBT refers to the DaNe argument; the report parameter named ZBT
    ''' receives a one-letter code derived from it.
    ''' </summary>
    Sub ZBT(ByVal ZBT As DaNe)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim prParZBT As New ParameterDiscreteValue

            pvCollection.Clear()

            ' For example, a call with DaNe.Da applies "D", while any other DaNe value falls to
            ' the Else branch and applies "N".
            If ZBT = DaNe.Da Then
                prParZBT.Value = "D"
            Else
                prParZBT.Value = "N"
            End If
            ' The collection was cleared just above, so "D" or "N" is the only value applied to
            ' ZBT.
            pvCollection.Add(prParZBT)

            oRpt.DataDefinition.ParameterFields("ZBT").ApplyCurrentValues(pvCollection)

        End If
    End Sub
End Class
