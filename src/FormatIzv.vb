' Builds caption text for reports, such as a date or date-range phrase and an organizational-unit
' label. It also declares structures that hold sort and grouping settings as strings. All
' functions are shared and return plain strings.
Imports System
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Public Class FormatIzv

    Public Structure XMLPodreduvanje
        Dim PodrediPo As String
    End Structure

    Public Structure XMLGrupiranje
        Dim SubGrPo As String
        Dim ForsPrazenRedPoSubGr As String
        Dim DetalniRediciGrupa As String
        Dim Skrati1Grp As String
        Dim SubSubGr As String
    End Structure


    Structure XMLParamStru

        Dim Podreduvanje As XMLPodreduvanje
        Dim Grupiranje As XMLGrupiranje

    End Structure

    ''' <summary>
    ''' Returns empty when all dates are selected. Equal bounds give a single-date phrase; otherwise
    ''' both dates are joined by a dash, each in the current culture's short date format.
    ''' </summary>
    Public Shared Function PeriodDok(ByVal SiteDatumi As Boolean, _
        ByVal Datum_Dok_Od As Date, ByVal Datum_Dok_Do As Date) As String

        If SiteDatumi Then Return ""

        If Datum_Dok_Od = Datum_Dok_Do Then
            Return "za " & Datum_Dok_Od.ToShortDateString
        Else
            Return "za period " & Datum_Dok_Od.ToShortDateString & _
            " - " & Datum_Dok_Do.ToShortDateString
        End If


    End Function


    Public Shared Function NaDatum(ByVal Datum As Date) As String

        Return "za " & Datum.ToShortDateString

    End Function

    ''' <summary>
    ''' Only a non-empty wSifOe produces text: the code followed by the name from BazaOrgEd.ImeDaj.
    ''' Otherwise an empty string is returned.
    ''' </summary>
    Public Shared Function OrgEdinici(ByVal wSifOe As String, ByVal wGrOrg As String) As String

        If wSifOe <> "" Then
            Return "Org.ed:" & wSifOe & "-" & BazaOrgEd.ImeDaj(wSifOe)
        End If


        If wGrOrg <> "" Then

        End If

        Return ""


    End Function




End Class
