' Pushes caller-chosen settings into a Crystal Reports document held in the shared member oRpt,
' through its formula fields, parameter fields and record selection formula. Every method works
' only when the shared sOutput is E, P, G or XLS. Each method indexes fields of oRpt by position
' or name, so the report must already be loaded and contain those fields before any method runs.
' All parameters pass through the one shared pvCollection, which each block empties, fills with a
' single value and applies. Cenovnik does the most: for each requested price it builds formula
' text that adds or removes tax, writes it into fixed formula slots, and then sets display
' parameters and a quantity range filter.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class IzvPreglMater
    Inherits IzvPreglOpst

    ''' <summary>
    ''' Builds the report's price columns from stKoiCeni, one entry per column in array order.
    ''' SoDanok says whether the columns are wanted with tax ("D") or without. GrOrgEd picks which
    ''' data source's fields the formulas read. KolicOd and KolicDo are text bounds that are pasted
    ''' into the record selection formula.
    ''' </summary>
    Public Sub Cenovnik(ByVal SoDanok As String, ByVal stKoiCeni() As SiteCeni, ByVal KolkuCeni As Integer, ByVal simeProc As String, ByVal Podred As String, ByVal PocnuvaSo As DaNe, ByVal sGrpBy As String, ByVal KolicOd As String, ByVal KolicDo As String, ByVal sPrikZaliha As String, ByVal GrOrgEd As DaNe, ByVal Podr As String)
        ' With any other sOutput value the method leaves the report unchanged.
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            ' An empty bound becomes a number far outside any real quantity, so that side of the
            ' filter keeps every record. For example, KolicOd empty and KolicDo "50" keeps the
            ' rows whose {@Vl-Iz} is at most 50.
            If KolicOd = "" Then KolicOd = "-9999999999999999999.99"
            If KolicDo = "" Then KolicDo = "9999999999999999999.99"
            ' Formula fields are addressed by their position in the report design, not by name, so
            ' reordering them in the design changes which column each formula lands in.
            Dim oFormulas As FormulaFieldDefinitions = oRpt.DataDefinition.FormulaFields
            Dim DefinIznos() As FormulaFieldDefinition
            Dim PromeniDali As Boolean
            Dim iDef As Integer
            ' UBound gives the last index, not a count, so the loop runs KolkuSoProm + 1 times. A
            ' three-entry array gives 2 and fills the formula slots 0–2, 6–8 and 12–14.
            Dim KolkuSoProm As Integer = UBound(stKoiCeni)
            ' DefinIznos has indices 0 to 5, so it can hold at most six caption slots. The arrays
            ' only keep references to the report's own formula fields that are being edited.
            ReDim DefinIznos(5)
            Dim DefinCene(11) As FormulaFieldDefinition
            Dim DefinUslovi(6) As FormulaFieldDefinition

            ' Each pass handles one price column. It chooses the formula text for the price and
            ' for its ImaKomerc variant, writes both, and sets the caption only when ImePole was
            ' recognised.
            For iDef = 0 To KolkuSoProm
                ' PromeniDali is reset on every pass. For an unrecognised ImePole, the caption
                ' slot keeps whatever text the report design gave it.
                PromeniDali = False
                Dim FlaCena As String = ""
                Dim FlaCenaKomerc As String = ""
                ' The price formula for column iDef sits six slots after its caption and the
                ' ImaKomerc formula twelve slots after it. Column 0 therefore uses slots 0, 6 and
                ' 12.
                DefinCene(iDef) = oFormulas(iDef + 6)
                DefinUslovi(iDef) = oFormulas(iDef + 12)

                ' GrOrgEd = Ne reads fields of sp_soart_zaliha_oe. Any other value takes the Else
                ' branch, which builds the same formulas against sp_Cenovnik_Gr_Orged. Both
                ' sources must therefore expose Dogcena, Malcena, Gotcena, SpeCena, Nabavna, Cena,
                ' DanCena, ProcOsn and ImaKomerc.
                If GrOrgEd = DaNe.Ne Then
                    ' Every fixed price field follows one pattern. The stored price is used as is
                    ' when DaliDanok matches SoDanok. It is multiplied by 1 + ProcOsn/100 when the
                    ' report wants tax and DaliDanok is not "D", and divided by that factor when
                    ' the report wants no tax but DaliDanok is "D".
                    If stKoiCeni(iDef).ImePole = "DogCena" Then
                        If SoDanok = "D" Then
                            If stKoiCeni(iDef).DaliDanok = "D" Then
                                FlaCena = "{sp_soart_zaliha_oe.Dogcena}"
                                ' The ImaKomerc variant multiplies the same price by ImaKomerc for
                                ' each record. Its text goes to the slot twelve after the caption.
                                FlaCenaKomerc = "{sp_soart_zaliha_oe.Dogcena}*{sp_soart_zaliha_oe.ImaKomerc}"
                            Else
                                ' Adds tax: with Dogcena 100 and ProcOsn 18, the column shows 100
                                ' * (1 + 18/100) = 118.
                                FlaCena = "{sp_soart_zaliha_oe.Dogcena}*(1+{sp_soart_zaliha_oe.ProcOsn}/100)"
                                FlaCenaKomerc = "{sp_soart_zaliha_oe.Dogcena}*(1+{sp_soart_zaliha_oe.ProcOsn}/100)*{sp_soart_zaliha_oe.ImaKomerc}"
                            End If
                        Else
                            If stKoiCeni(iDef).DaliDanok = "D" Then
                                ' Removes tax: a stored 118 with ProcOsn 18 shows 118 / 1.18 =
                                ' 100.
                                FlaCena = "{sp_soart_zaliha_oe.Dogcena}/(1+{sp_soart_zaliha_oe.ProcOsn}/100)"
                                FlaCenaKomerc = "{sp_soart_zaliha_oe.Dogcena}/(1+{sp_soart_zaliha_oe.ProcOsn}/100)*{sp_soart_zaliha_oe.ImaKomerc}"
                            Else
                                FlaCena = "{sp_soart_zaliha_oe.Dogcena}"
                                FlaCenaKomerc = "{sp_soart_zaliha_oe.Dogcena}*{sp_soart_zaliha_oe.ImaKomerc}"
                            End If
                        End If
                        ' Marks the column as recognised, so its caption is written after the
                        ' formulas.
                        PromeniDali = True

                    ElseIf stKoiCeni(iDef).ImePole = "MalCena" Then
                        If SoDanok = "D" Then
                            If stKoiCeni(iDef).DaliDanok = "D" Then
                                FlaCena = "{sp_soart_zaliha_oe.Malcena}"
                                FlaCenaKomerc = "{sp_soart_zaliha_oe.Malcena}*{sp_soart_zaliha_oe.ImaKomerc}"
                            Else
                                FlaCena = "{sp_soart_zaliha_oe.Malcena}*(1+{sp_soart_zaliha_oe.ProcOsn}/100)"
                                FlaCenaKomerc = "{sp_soart_zaliha_oe.Malcena}*(1+{sp_soart_zaliha_oe.ProcOsn}/100)*{sp_soart_zaliha_oe.ImaKomerc}"
                            End If
                        Else
                            If stKoiCeni(iDef).DaliDanok = "D" Then
                                FlaCena = "{sp_soart_zaliha_oe.Malcena}/(1+{sp_soart_zaliha_oe.ProcOsn}/100)"
                                FlaCenaKomerc = "{sp_soart_zaliha_oe.Malcena}/(1+{sp_soart_zaliha_oe.ProcOsn}/100)*{sp_soart_zaliha_oe.ImaKomerc}"
                            Else
                                FlaCena = "{sp_soart_zaliha_oe.Malcena}"
                                FlaCenaKomerc = "{sp_soart_zaliha_oe.Malcena}*{sp_soart_zaliha_oe.ImaKomerc}"
                            End If
                        End If
                        PromeniDali = True

                    ElseIf stKoiCeni(iDef).ImePole = "GotCena" Then
                        If SoDanok = "D" Then
                            If stKoiCeni(iDef).DaliDanok = "D" Then
                                FlaCena = "{sp_soart_zaliha_oe.Gotcena}"
                                FlaCenaKomerc = "{sp_soart_zaliha_oe.Gotcena}*{sp_soart_zaliha_oe.ImaKomerc}"
                            Else
                                FlaCena = "{sp_soart_zaliha_oe.Gotcena}*(1+{sp_soart_zaliha_oe.ProcOsn}/100)"
                                FlaCenaKomerc = "{sp_soart_zaliha_oe.Gotcena}*(1+{sp_soart_zaliha_oe.ProcOsn}/100)*{sp_soart_zaliha_oe.ImaKomerc}"
                            End If
                        Else
                            If stKoiCeni(iDef).DaliDanok = "D" Then
                                FlaCena = "{sp_soart_zaliha_oe.Gotcena}/(1+{sp_soart_zaliha_oe.ProcOsn}/100)"
                                FlaCenaKomerc = "{sp_soart_zaliha_oe.Gotcena}/(1+{sp_soart_zaliha_oe.ProcOsn}/100)*{sp_soart_zaliha_oe.ImaKomerc}"
                            Else
                                FlaCena = "{sp_soart_zaliha_oe.Gotcena}"
                                FlaCenaKomerc = "{sp_soart_zaliha_oe.Gotcena}*{sp_soart_zaliha_oe.ImaKomerc}"
                            End If
                        End If
                        PromeniDali = True

                    ElseIf stKoiCeni(iDef).ImePole = "SpeCena" Then
                        If SoDanok = "D" Then
                            If stKoiCeni(iDef).DaliDanok = "D" Then
                                FlaCena = "{sp_soart_zaliha_oe.SpeCena}"
                                FlaCenaKomerc = "{sp_soart_zaliha_oe.SpeCena}*{sp_soart_zaliha_oe.ImaKomerc}"
                            Else
                                FlaCena = "{sp_soart_zaliha_oe.SpeCena}*(1+{sp_soart_zaliha_oe.ProcOsn}/100)"
                                FlaCenaKomerc = "{sp_soart_zaliha_oe.SpeCena}*(1+{sp_soart_zaliha_oe.ProcOsn}/100)*{sp_soart_zaliha_oe.ImaKomerc}"
                            End If
                        Else
                            If stKoiCeni(iDef).DaliDanok = "D" Then
                                FlaCena = "{sp_soart_zaliha_oe.SpeCena}/(1+{sp_soart_zaliha_oe.ProcOsn}/100)"
                                FlaCenaKomerc = "{sp_soart_zaliha_oe.SpeCena}/(1+{sp_soart_zaliha_oe.ProcOsn}/100)*{sp_soart_zaliha_oe.ImaKomerc}"
                            Else
                                FlaCena = "{sp_soart_zaliha_oe.SpeCena}"
                                FlaCenaKomerc = "{sp_soart_zaliha_oe.SpeCena}*{sp_soart_zaliha_oe.ImaKomerc}"
                            End If
                        End If
                        PromeniDali = True

                    ElseIf stKoiCeni(iDef).ImePole = "Nabavna" Then
                        If SoDanok = "D" Then
                            If stKoiCeni(iDef).DaliDanok = "D" Then
                                FlaCena = "{sp_soart_zaliha_oe.Nabavna}"
                                FlaCenaKomerc = "{sp_soart_zaliha_oe.Nabavna}*{sp_soart_zaliha_oe.ImaKomerc}"
                            Else
                                FlaCena = "{sp_soart_zaliha_oe.Nabavna}*(1+{sp_soart_zaliha_oe.ProcOsn}/100)"
                                FlaCenaKomerc = "{sp_soart_zaliha_oe.Nabavna}*(1+{sp_soart_zaliha_oe.ProcOsn}/100)*{sp_soart_zaliha_oe.ImaKomerc}"
                            End If
                        Else
                            If stKoiCeni(iDef).DaliDanok = "D" Then
                                FlaCena = "{sp_soart_zaliha_oe.Nabavna}/(1+{sp_soart_zaliha_oe.ProcOsn}/100)"
                                FlaCenaKomerc = "{sp_soart_zaliha_oe.Nabavna}/(1+{sp_soart_zaliha_oe.ProcOsn}/100)*{sp_soart_zaliha_oe.ImaKomerc}"
                            Else
                                FlaCena = "{sp_soart_zaliha_oe.Nabavna}"
                                FlaCenaKomerc = "{sp_soart_zaliha_oe.Nabavna}*{sp_soart_zaliha_oe.ImaKomerc}"
                            End If
                        End If
                        PromeniDali = True

                    ElseIf stKoiCeni(iDef).ImePole = "Cena" Then
                        ' For Cena the tax state is decided for each record by the DanCena field
                        ' inside the formula, not by DaliDanok. A single column can therefore mix
                        ' rows stored with and without tax; a row with DanCena "D" is treated as
                        ' already including tax.
                        If SoDanok = "D" Then
                            ' The doubled quotes in the VB string become the Crystal string
                            ' literal "D" in the formula text.
                            FlaCena = "if {sp_soart_zaliha_oe.DanCena}=""D"" then {sp_soart_zaliha_oe.Cena} else {sp_soart_zaliha_oe.Cena}*(1+{sp_soart_zaliha_oe.ProcOsn}/100)"
                            FlaCenaKomerc = "if {sp_soart_zaliha_oe.DanCena}=""D"" then {sp_soart_zaliha_oe.Cena}*{sp_soart_zaliha_oe.ImaKomerc} else {sp_soart_zaliha_oe.Cena}*(1+{sp_soart_zaliha_oe.ProcOsn}/100)*{sp_soart_zaliha_oe.ImaKomerc}"
                        Else
                            FlaCena = "if {sp_soart_zaliha_oe.DanCena}=""D"" then {sp_soart_zaliha_oe.Cena}/(1+{sp_soart_zaliha_oe.ProcOsn}/100) else {sp_soart_zaliha_oe.Cena}"
                            FlaCenaKomerc = "if {sp_soart_zaliha_oe.DanCena}=""D"" then {sp_soart_zaliha_oe.Cena}/(1+{sp_soart_zaliha_oe.ProcOsn}/100)*{sp_soart_zaliha_oe.ImaKomerc} else {sp_soart_zaliha_oe.Cena}*{sp_soart_zaliha_oe.ImaKomerc}"
                        End If
                        PromeniDali = True
                    End If
                Else
                    ' This branch repeats the same six price names and tax cases as the branch
                    ' above, but reads the fields of sp_Cenovnik_Gr_Orged instead.
                    If stKoiCeni(iDef).ImePole = "DogCena" Then
                        If SoDanok = "D" Then
                            If stKoiCeni(iDef).DaliDanok = "D" Then
                                FlaCena = "{sp_Cenovnik_Gr_Orged.Dogcena}"
                                FlaCenaKomerc = "{sp_Cenovnik_Gr_Orged.Dogcena}*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                            Else
                                FlaCena = "{sp_Cenovnik_Gr_Orged.Dogcena}*(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)"
                                FlaCenaKomerc = "{sp_Cenovnik_Gr_Orged.Dogcena}*(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                            End If
                        Else
                            If stKoiCeni(iDef).DaliDanok = "D" Then
                                FlaCena = "{sp_Cenovnik_Gr_Orged.Dogcena}/(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)"
                                FlaCenaKomerc = "{sp_Cenovnik_Gr_Orged.Dogcena}/(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                            Else
                                FlaCena = "{sp_Cenovnik_Gr_Orged.Dogcena}"
                                FlaCenaKomerc = "{sp_Cenovnik_Gr_Orged.Dogcena}*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                            End If
                        End If
                        PromeniDali = True

                    ElseIf stKoiCeni(iDef).ImePole = "MalCena" Then
                        If SoDanok = "D" Then
                            If stKoiCeni(iDef).DaliDanok = "D" Then
                                FlaCena = "{sp_Cenovnik_Gr_Orged.Malcena}"
                                FlaCenaKomerc = "{sp_Cenovnik_Gr_Orged.Malcena}*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                            Else
                                FlaCena = "{sp_Cenovnik_Gr_Orged.Malcena}*(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)"
                                FlaCenaKomerc = "{sp_Cenovnik_Gr_Orged.Malcena}*(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                            End If
                        Else
                            If stKoiCeni(iDef).DaliDanok = "D" Then
                                FlaCena = "{sp_Cenovnik_Gr_Orged.Malcena}/(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)"
                                FlaCenaKomerc = "{sp_Cenovnik_Gr_Orged.Malcena}/(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                            Else
                                FlaCena = "{sp_Cenovnik_Gr_Orged.Malcena}"
                                FlaCenaKomerc = "{sp_Cenovnik_Gr_Orged.Malcena}*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                            End If
                        End If
                        PromeniDali = True

                    ElseIf stKoiCeni(iDef).ImePole = "GotCena" Then
                        If SoDanok = "D" Then
                            If stKoiCeni(iDef).DaliDanok = "D" Then
                                FlaCena = "{sp_Cenovnik_Gr_Orged.Gotcena}"
                                FlaCenaKomerc = "{sp_Cenovnik_Gr_Orged.Gotcena}*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                            Else
                                FlaCena = "{sp_Cenovnik_Gr_Orged.Gotcena}*(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)"
                                FlaCenaKomerc = "{sp_Cenovnik_Gr_Orged.Gotcena}*(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                            End If
                        Else
                            If stKoiCeni(iDef).DaliDanok = "D" Then
                                FlaCena = "{sp_Cenovnik_Gr_Orged.Gotcena}/(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)"
                                FlaCenaKomerc = "{sp_Cenovnik_Gr_Orged.Gotcena}/(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                            Else
                                FlaCena = "{sp_Cenovnik_Gr_Orged.Gotcena}"
                                FlaCenaKomerc = "{sp_Cenovnik_Gr_Orged.Gotcena}*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                            End If
                        End If
                        PromeniDali = True

                    ElseIf stKoiCeni(iDef).ImePole = "SpeCena" Then
                        If SoDanok = "D" Then
                            If stKoiCeni(iDef).DaliDanok = "D" Then
                                FlaCena = "{sp_Cenovnik_Gr_Orged.SpeCena}"
                                FlaCenaKomerc = "{sp_Cenovnik_Gr_Orged.SpeCena}*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                            Else
                                FlaCena = "{sp_Cenovnik_Gr_Orged.SpeCena}*(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)"
                                FlaCenaKomerc = "{sp_Cenovnik_Gr_Orged.SpeCena}*(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                            End If
                        Else
                            If stKoiCeni(iDef).DaliDanok = "D" Then
                                FlaCena = "{sp_Cenovnik_Gr_Orged.SpeCena}/(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)"
                                FlaCenaKomerc = "{sp_Cenovnik_Gr_Orged.SpeCena}/(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                            Else
                                FlaCena = "{sp_Cenovnik_Gr_Orged.SpeCena}"
                                FlaCenaKomerc = "{sp_Cenovnik_Gr_Orged.SpeCena}*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                            End If
                        End If
                        PromeniDali = True

                    ElseIf stKoiCeni(iDef).ImePole = "Nabavna" Then
                        If SoDanok = "D" Then
                            If stKoiCeni(iDef).DaliDanok = "D" Then
                                FlaCena = "{sp_Cenovnik_Gr_Orged.Nabavna}"
                                FlaCenaKomerc = "{sp_Cenovnik_Gr_Orged.Nabavna}*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                            Else
                                FlaCena = "{sp_Cenovnik_Gr_Orged.Nabavna}*(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)"
                                FlaCenaKomerc = "{sp_Cenovnik_Gr_Orged.Nabavna}*(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                            End If
                        Else
                            If stKoiCeni(iDef).DaliDanok = "D" Then
                                FlaCena = "{sp_Cenovnik_Gr_Orged.Nabavna}/(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)"
                                FlaCenaKomerc = "{sp_Cenovnik_Gr_Orged.Nabavna}/(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                            Else
                                FlaCena = "{sp_Cenovnik_Gr_Orged.Nabavna}"
                                FlaCenaKomerc = "{sp_Cenovnik_Gr_Orged.Nabavna}*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                            End If
                        End If
                        PromeniDali = True

                    ElseIf stKoiCeni(iDef).ImePole = "Cena" Then
                        If SoDanok = "D" Then
                            FlaCena = "if {sp_Cenovnik_Gr_Orged.DanCena}=""D"" then {sp_Cenovnik_Gr_Orged.Cena} else {sp_Cenovnik_Gr_Orged.Cena}*(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)"
                            FlaCenaKomerc = "if {sp_Cenovnik_Gr_Orged.DanCena}=""D"" then {sp_Cenovnik_Gr_Orged.Cena}*{sp_Cenovnik_Gr_Orged.ImaKomerc} else {sp_Cenovnik_Gr_Orged.Cena}*(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                        Else
                            FlaCena = "if {sp_Cenovnik_Gr_Orged.DanCena}=""D"" then {sp_Cenovnik_Gr_Orged.Cena}/(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100) else {sp_Cenovnik_Gr_Orged.Cena}"
                            FlaCenaKomerc = "if {sp_Cenovnik_Gr_Orged.DanCena}=""D"" then {sp_Cenovnik_Gr_Orged.Cena}/(1+{sp_Cenovnik_Gr_Orged.ProcOsn}/100)*{sp_Cenovnik_Gr_Orged.ImaKomerc} else {sp_Cenovnik_Gr_Orged.Cena}*{sp_Cenovnik_Gr_Orged.ImaKomerc}"
                        End If
                        PromeniDali = True
                    End If
                End If

                ' When ImePole matches none of the known names, FlaCena and FlaCenaKomerc stay empty. Both formula
                ' fields are then set to empty text.
                DefinCene(iDef).Text = FlaCena
                DefinUslovi(iDef).Text = FlaCenaKomerc

                ' Captions are written only for recognised columns; the caption of column iDef is
                ' formula slot iDef.
                If PromeniDali = True Then
                    DefinIznos(iDef) = oFormulas(iDef)
                    ' The caption is wrapped in double quotes, so the formula evaluates to the
                    ' ImeCena text as a string constant. For ImeCena Malo, the formula text
                    ' becomes "Malo".
                    DefinIznos(iDef).Text = """" & stKoiCeni(iDef).ImeCena & """"
                End If

            Next

            ' Each report parameter gets its own discrete value object, which is filled and
            ' applied one at a time below.
            Dim PrikPodg As New ParameterDiscreteValue
            Dim PGrBy As New ParameterDiscreteValue
            Dim PPrikZaliha As New ParameterDiscreteValue
            Dim PPodr As New ParameterDiscreteValue

            ' PrikPodg receives "D" for DaNe.Da and "N" for any other PocnuvaSo value.
            If PocnuvaSo = DaNe.Da Then
                PrikPodg.Value = "D"
            Else
                PrikPodg.Value = "N"
            End If

            ' ApplyCurrentValues takes the whole collection, so the shared pvCollection is emptied
            ' first. Otherwise values left from an earlier parameter or an earlier call would be
            ' applied too.
            pvCollection.Clear()
            pvCollection.Add(PrikPodg)
            ' Parameters are looked up by name, unlike the formula fields above, so a parameter
            ' named PrikPodg must exist in the report.
            oRpt.DataDefinition.ParameterFields("PrikPodg").ApplyCurrentValues(pvCollection)

            ' sGrpBy, sPrikZaliha and Podr are passed to the report unchanged; this method does
            ' not check their values.
            PGrBy.Value = sGrpBy
            pvCollection.Clear()
            pvCollection.Add(PGrBy)
            oRpt.DataDefinition.ParameterFields("GrpBy").ApplyCurrentValues(pvCollection)

            PPrikZaliha.Value = sPrikZaliha
            pvCollection.Clear()
            pvCollection.Add(PPrikZaliha)
            oRpt.DataDefinition.ParameterFields("PrikZaliha").ApplyCurrentValues(pvCollection)

            PPodr.Value = Podr
            pvCollection.Clear()
            pvCollection.Add(PPodr)
            oRpt.DataDefinition.ParameterFields("Podr").ApplyCurrentValues(pvCollection)

            Dim sFormula As String = ""
            ' KolicOd and KolicDo are concatenated as raw text, so they must be numbers the
            ' Crystal formula parser accepts. With both empty, the filter reads
            ' {@Vl-Iz}>=-9999999999999999999.99 and {@Vl-Iz}<=9999999999999999999.99. Both ends of
            ' the range are inclusive.
            sFormula = "{@Vl-Iz}>=" & KolicOd & " and {@Vl-Iz}<=" & KolicDo
            ' Assigning RecordSelectionFormula replaces any selection formula the report held
            ' before.
            oRpt.DataDefinition.RecordSelectionFormula = sFormula

        End If

    End Sub

    ''' <summary>
    ''' Passes the four string arguments unchanged to the report parameters of the same names, one
    ''' parameter at a time. Nothing is stored on the class.
    ''' </summary>
    Public Sub CeniPoOe(ByVal SoProdCeni As String, ByVal SoFiksniCeni As String, ByVal SoPoslNabCeni As String, ByVal SoRazlCeni As String)
        ' With any other sOutput value no parameter is set.
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim pSoProdCeni As New ParameterDiscreteValue
            Dim pSoFiksniCeni As New ParameterDiscreteValue
            Dim pSoPoslNabCeni As New ParameterDiscreteValue
            Dim pSoRazlCeni As New ParameterDiscreteValue

            pSoProdCeni.Value = SoProdCeni
            pvCollection.Clear()
            pvCollection.Add(pSoProdCeni)
            oRpt.DataDefinition.ParameterFields("SoProdCeni").ApplyCurrentValues(pvCollection)

            pSoFiksniCeni.Value = SoFiksniCeni
            pvCollection.Clear()
            pvCollection.Add(pSoFiksniCeni)
            oRpt.DataDefinition.ParameterFields("SoFiksniCeni").ApplyCurrentValues(pvCollection)

            pSoPoslNabCeni.Value = SoPoslNabCeni
            pvCollection.Clear()
            pvCollection.Add(pSoPoslNabCeni)
            oRpt.DataDefinition.ParameterFields("SoPoslNabCeni").ApplyCurrentValues(pvCollection)

            pSoRazlCeni.Value = SoRazlCeni
            pvCollection.Clear()
            pvCollection.Add(pSoRazlCeni)
            oRpt.DataDefinition.ParameterFields("SoRazlCeni").ApplyCurrentValues(pvCollection)
        End If
    End Sub

    ''' <summary>
    ''' Stores PrethPromet in UplatenPromet and also sets the report parameter PrethPromet, except
    ''' when sOutput is P and DraftDali is set.
    ''' </summary>
    Public Sub IzvDistr(ByVal PrethPromet As Decimal)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            ' The member is assigned before the draft check, so it keeps the value even when the
            ' report parameter is skipped.
            UplatenPromet = PrethPromet
            ' With output P and DraftDali set, the method stops here and the PrethPromet parameter
            ' is not set by this call.
            If sOutput = "P" AndAlso DraftDali Then Exit Sub

            Dim PPrikazPrPromet As New ParameterDiscreteValue
            pvCollection.Clear()
            ' PrethPromet is a Decimal, so the parameter receives a number rather than text.
            PPrikazPrPromet.Value = PrethPromet
            pvCollection.Add(PPrikazPrPromet)
            oRpt.DataDefinition.ParameterFields("PrethPromet").ApplyCurrentValues(pvCollection)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as IzvDistr. The text goes to sPrikSost first, and to the report
    ''' parameter PrikPrSost only when the P-and-DraftDali check does not stop the method.
    ''' </summary>
    Public Sub PerIzvMag(ByVal PrikPrSost As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            sPrikSost = PrikPrSost
            If sOutput = "P" AndAlso DraftDali Then Exit Sub

            Dim PPrikazPrIzv As New ParameterDiscreteValue
            pvCollection.Clear()
            PPrikazPrIzv.Value = PrikPrSost
            pvCollection.Add(PPrikazPrIzv)
            oRpt.DataDefinition.ParameterFields("PrikPrSost").ApplyCurrentValues(pvCollection)
        End If
    End Sub

    ''' <summary>
    ''' Applies two price names, their tax flags and PrikVkDDV as five report parameters, each
    ''' matched by name. DalieSoDanok1 lands in DanokCena1 and DalieSoDanok2 in DanokCena2.
    ''' </summary>
    Public Sub DevKalk(ByVal sImeCena1 As String, ByVal DalieSoDanok1 As String, ByVal sImeCena2 As String, ByVal DalieSoDanok2 As String, ByVal PrikVkDDV As String)
        ' With any other sOutput value none of the five parameters is touched.
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim pPImeCena1 As New ParameterDiscreteValue
            Dim pPImeCena2 As New ParameterDiscreteValue
            Dim pPDanokCena1 As New ParameterDiscreteValue
            Dim pPDanokCena2 As New ParameterDiscreteValue
            Dim pPrikVkDDV As New ParameterDiscreteValue

            ' The collection is cleared before each parameter, so every parameter is applied with
            ' only its own value.
            pvCollection.Clear()
            pPImeCena1.Value = sImeCena1
            pvCollection.Add(pPImeCena1)
            oRpt.DataDefinition.ParameterFields("ImeCena1").ApplyCurrentValues(pvCollection)

            pPImeCena2.Value = sImeCena2
            pvCollection.Clear()
            pvCollection.Add(pPImeCena2)
            oRpt.DataDefinition.ParameterFields("ImeCena2").ApplyCurrentValues(pvCollection)

            pPDanokCena1.Value = DalieSoDanok1
            pvCollection.Clear()
            pvCollection.Add(pPDanokCena1)
            oRpt.DataDefinition.ParameterFields("DanokCena1").ApplyCurrentValues(pvCollection)

            pPDanokCena2.Value = DalieSoDanok2
            pvCollection.Clear()
            pvCollection.Add(pPDanokCena2)
            oRpt.DataDefinition.ParameterFields("DanokCena2").ApplyCurrentValues(pvCollection)

            pPrikVkDDV.Value = PrikVkDDV
            pvCollection.Clear()
            pvCollection.Add(pPrikVkDDV)
            oRpt.DataDefinition.ParameterFields("PrikVkDDV").ApplyCurrentValues(pvCollection)
        End If
    End Sub

End Class
