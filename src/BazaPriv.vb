' Loads, resets and saves the privilege table of one user group, whose key is held in bGrupa, on
' top of the BazaOpstObj load and save cycle. PolniPrivilegii builds bSitePrivil, a jagged array
' with one slot per menu from MeniDef and one Privilegija per operation name, and
' DefaultPrivilegii sets every flag to "N". PodigniDodatno then reads the operation defaults and
' the group's stored rows into that array, matching each row by operation name. AzurPrivOdBaza
' does nothing while bSitePrivil is Nothing, so PolniPrivilegii has to run before a load for the
' rows to take effect. On save, DodatnoNov writes only the entries that differ from their
' defaults, and DodatnoIzm deletes the group's rows before writing them again.
Option Strict Off
Option Explicit On 
Imports System.Data.SqlClient
Public Class BazaPriv

    Inherits BazaOpstObj

    ''' <summary>
    ''' Raised by DrugoReset, DodatnoRaise and PodigniDodatno, after bSitePrivil holds the new
    ''' values, so handlers can read SitePrivil.
    ''' </summary>
    Public Event DodeliOdObj()
    Public Event SmenetBroj()


#Region " Uverlivi za ova mesto "


    Public Overrides Function InternoIme() As String
        InternoIme = "Privilegii"
    End Function


    ''' <summary>
    ''' Clears only the key; the flags in bSitePrivil are reset separately by DrugoReset through
    ''' DefaultPrivilegii.
    ''' </summary>
    Protected Overrides Sub KlucReset()
        bGrupa = ""
    End Sub


    Protected Overrides Sub SmestiKluc(ByVal ID As String)
        Me.bGrupa = ID
    End Sub


    ''' <summary>
    ''' Sets every flag back to "N" and then raises DodeliOdObj, so handlers see the reset values
    ''' rather than the last loaded group.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        Call DefaultPrivilegii()
        RaiseEvent DodeliOdObj()
    End Sub


    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub


    ''' <summary>
    ''' ParamNov, ParamIzm and ParamBrisi only point the command at pl_ZacuvajNisto; the privilege
    ''' rows themselves are written and removed in DodatnoNov, DodatnoIzm and DodatnoBrisi.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlCommand)
        With MojCmd
            'Ne se koristi
            .CommandText = "pl_ZacuvajNisto"
            Call ParamOpst(MojCmd)
        End With
    End Sub


    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlCommand)
        With MojCmd
            'Ne se koristi
            .CommandText = "pl_ZacuvajNisto"
            Call ParamOpst(MojCmd)
        End With
    End Sub


    Protected Sub ParamOpst(ByVal MojCmd As SqlCommand)
        With MojCmd
        End With
    End Sub


    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlCommand)
        With MojCmd
            'Ne se koristi
            .CommandText = "pl_ZacuvajNisto"
            .Parameters.Clear()
        End With
    End Sub


    ''' <summary>
    ''' Returns True with no checks, so this method never blocks a save.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlConnection) As Boolean

        VoRed = True
    End Function


    Protected Overrides Sub Smesti(ByVal sqlRead As SqlDataReader, ByVal DaliSifra As Boolean)
        Dim i As Integer = -1

        Try

            'Ne se koristi

        Catch t As Exception
            MsgBox(t.Message & t.Source & t.GetBaseException.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Runs two passes over the same command: first the default of every operation, then the stored
    ''' rows of the group in bGrupa. Both passes update entries already placed in bSitePrivil by
    ''' PolniPrivilegii.
    ''' </summary>
    Protected Overrides Sub PodigniDodatno(ByVal cnTek As SqlConnection)

        Dim PrivOpCmd As New SqlCommand
        Dim PrivOpReader As SqlDataReader

        'Podigni ja tabelata sitePrivil od baza
        With PrivOpCmd
            .Connection = cnTek
            .CommandType = CommandType.StoredProcedure
            .CommandText = "sp_PodigniOperaciiSite"
            .Parameters.Clear()
        End With
        ' The reader is closed before the next ExecuteReader on the same connection, because
        ' SqlClient allows only one open reader per connection unless multiple active result sets
        ' are enabled.
        PrivOpReader = PrivOpCmd.ExecuteReader
        With PrivOpReader
            Do While .Read = True
                Call AzurPrivOdBaza(PrivOpReader, True)
            Loop
            .Close()
        End With

        'Podigni gi privilegiite od ovaa grupa (=Kor)
        With PrivOpCmd
            .Connection = cnTek
            .CommandType = CommandType.StoredProcedure
            .CommandText = "sp_PodigniPrivilegii"
            .Parameters.Clear()
            ' This pass runs second, so the Gener_Moze value from the group's rows overrides the
            ' "D" that the defaults pass may have set.
            .Parameters.Add(New SqlParameter("@Sifra_GrKor", bGrupa))
        End With
        PrivOpReader = PrivOpCmd.ExecuteReader
        With PrivOpReader
            Do While .Read = True
                Call AzurPrivOdBaza(PrivOpReader, False)
            Loop
            .Close()
        End With

        RaiseEvent DodeliOdObj()
    End Sub


    ''' <summary>
    ''' Finds the entry whose Operacija equals the trimmed "Operacija" column and updates it from
    ''' the row. OdOper True applies the defaults row through AzurPrivOdOperacii; False applies a
    ''' group row through AzurPrivOdPrivilegii. Rows whose operation matches no entry are ignored.
    ''' </summary>
    Private Sub AzurPrivOdBaza(ByVal sqlReader As SqlDataReader, ByVal OdOper As Boolean)
        Dim i As Integer
        Dim j As Integer
        Dim rBrisenje As String
        Dim rGenerMoze As String
        Dim rIzmena As String
        Dim rPregled As String
        Dim rVnes As String
        Dim acOper As String         'Vo ova se zima operacijata
        Dim acPrivG As Privilegija() 'Vo ovaa se zima grupata od Privilegiite koja sto ja pravi ovaa azuriraniot

        'Zemji ja TekOperacija
        acOper = CStr(sqlReader("Operacija")).Trim
        If bSitePrivil Is Nothing Then acOper = Nothing : Exit Sub

        For i = 0 To UBound(bSitePrivil)
            acPrivG = bSitePrivil(i)
            If Not acPrivG Is Nothing Then
                For j = 1 To UBound(acPrivG)
                    'Ako ja sretna ovaa TekOperacija
                    If acPrivG(j).Operacija = acOper Then
                        If OdOper = True Then
                            'Ova se pravi ako se cita od OperacijaSite
                            rGenerMoze = sqlReader("Dozv_Def")
                            ' acPrivG refers to the same array as bSitePrivil(i), so passing the
                            ' element ByRef changes the stored entry itself.
                            Call AzurPrivOdOperacii(acPrivG(j), rGenerMoze)
                        Else
                            'Ova se pravi ako pravas azurirana grupa od bazata
                            rGenerMoze = ObjVoStr(sqlReader("Gener_Moze"))
                            rVnes = ObjVoStr(sqlReader("vnes"))
                            rIzmena = ObjVoStr(sqlReader("izmena"))
                            rBrisenje = ObjVoStr(sqlReader("brisenje"))
                            rPregled = ObjVoStr(sqlReader("pregled"))
                            Call AzurPrivOdPrivilegii(acPrivG(j), rGenerMoze, rVnes, rIzmena, rBrisenje, rPregled)
                        End If
                        ' Exit For leaves only the inner loop, so the same operation name listed
                        ' under another menu is updated as well.
                        Exit For
                    End If
                Next
            End If
        Next
    End Sub


    ''' <summary>
    ''' Only a "D" default marks the operation as allowed by default, setting Operac_DefMoze and
    ''' Gener_Moze to "D". Any other value leaves both fields unchanged, so they keep the "N" from
    ''' DefaultPrivilegii.
    ''' </summary>
    Private Sub AzurPrivOdOperacii(ByRef acTekPole As Privilegija, ByVal rGenerMoze As String)
        'Po Vrednosta zadadena od OperacijaSIte se AzurUva Privilegijata

        If rGenerMoze = "D" Then
            acTekPole.Operac_DefMoze = "D"
            acTekPole.Gener_Moze = "D"
        End If
    End Sub


    ''' <summary>
    ''' Gener_Moze "D" gives Gener_Moze "D" and Gener_NeMoze "N". "N" gives the reverse, and in both
    ''' of these cases the four single flags are left unchanged. Any other value, such as "", sets
    ''' both general fields to "N" and copies the four flags, turning everything except "D" into
    ''' "N". For example, Gener_Moze "" with vnes "D" and izmena "" gives Vnes "D" and Izmena "N".
    ''' </summary>
    Private Sub AzurPrivOdPrivilegii(ByRef acTekPole As Privilegija, ByVal rGenerMoze As String, ByVal rVnes As String, _
                                        ByVal rIzm As String, ByVal rBrs As String, ByVal rPrg As String)

        ' Po podatocite koi doagjaat od baza, Vrednostite za 
        ' acPrivBroevi, acPrivPolinja i acPrivMulti
        ' se postavuvaat vo tekUspehnst, tekNeUspehnast, . . .
        ' 

        If rGenerMoze = "D" Then
            acTekPole.Gener_Moze = "D"
            acTekPole.Gener_NeMoze = "N"

        ElseIf rGenerMoze = "N" Then
            acTekPole.Gener_Moze = "N"
            acTekPole.Gener_NeMoze = "D"

        Else
            acTekPole.Gener_Moze = "N"
            acTekPole.Gener_NeMoze = "N"

            If rVnes = "D" Then acTekPole.Vnes = "D" _
                    Else acTekPole.Vnes = "N"

            If rIzm = "D" Then acTekPole.Izmena = "D" _
                    Else acTekPole.Izmena = "N"

            If rBrs = "D" Then acTekPole.Brisenje = "D" _
                    Else acTekPole.Brisenje = "N"

            If rPrg = "D" Then acTekPole.Pregled = "D" _
                    Else acTekPole.Pregled = "N"

        End If
    End Sub


    ''' <summary>
    ''' Loading sends sp_PodigniOperacija with no key parameter, whatever SebePodigni is; the
    ''' group-specific rows come in through PodigniDodatno.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlCommand, ByVal SebePodigni As Boolean)

        With MojCmd
            .CommandText = "sp_PodigniOperacija"
            .Parameters.Clear()
        End With
    End Sub


    ''' <summary>
    ''' Saves one sp_ZacuvajPrivilegija row per entry that differs from its default, rewriting the
    ''' entry's fields before the save. The call returns True whatever happened, so any failure
    ''' shows only as an exception from ExecuteNonQuery.
    ''' </summary>
    Protected Overrides Function DodatnoNov(ByVal MojCmd As SqlCommand) As Boolean
        Dim acPriv() As Privilegija
        Dim i As Integer
        Dim j As Integer

        For i = 0 To UBound(bSitePrivil)
            acPriv = bSitePrivil(i)
            If Not (acPriv Is Nothing) Then
                For j = 1 To UBound(acPriv)
                    With acPriv(j)

                        ' An entry is skipped when Gener_Moze equals Operac_DefMoze and is "D" or
                        ' "N", unless both general fields are "N" while one of the four flags is
                        ' "D". For example, with Operac_DefMoze, Gener_Moze and Gener_NeMoze all
                        ' "N" and Vnes "D", the Not part is False, so the entry is saved.
                        If (.Operac_DefMoze = .Gener_Moze) And (.Operac_DefMoze = "D" Or .Operac_DefMoze = "N") _
                                And Not (.Gener_Moze = "N" And .Gener_NeMoze = "N" _
                                And (.Vnes = "D" Or .Izmena = "D" Or .Brisenje = "D" Or .Pregled = "D")) Then
                            'Ako e default neka vrednost,
                            ' i nema da.  vo Privilegii
                        Else
                            ' When either general field is "D", the four flags are blanked and
                            ' Gener_NeMoze "D" forces Gener_Moze to "N". Otherwise Gener_Moze is
                            ' blanked and the four flags are saved as they are. Continuing the
                            ' example, the row is saved with Gener_Moze "" and Vnes "D".
                            If .Gener_Moze = "D" Or .Gener_NeMoze = "D" Then
                                .Vnes = ""
                                .Izmena = ""
                                .Brisenje = ""
                                .Pregled = ""
                                If .Gener_NeMoze = "D" Then .Gener_Moze = "N"
                            Else
                                .Gener_Moze = ""
                            End If

                            MojCmd.CommandText = "sp_ZacuvajPrivilegija"
                            With MojCmd
                                .Parameters.Clear()
                                .Parameters.Add(New SqlParameter("@Sifra_GrKor", bGrupa))
                                .Parameters.Add(New SqlParameter("@Operacija", acPriv(j).Operacija))

                                .Parameters.Add(New SqlParameter("@Gener_moze", acPriv(j).Gener_Moze))
                                .Parameters.Add(New SqlParameter("@Vnes", acPriv(j).Vnes))
                                .Parameters.Add(New SqlParameter("@Izmena", acPriv(j).Izmena))
                                .Parameters.Add(New SqlParameter("@Brisenje", acPriv(j).Brisenje))
                                .Parameters.Add(New SqlParameter("@Pregled", acPriv(j).Pregled))
                            End With
                            ' One call per saved entry; the parameters are cleared each time, so
                            ' no value is carried over from the entry before.
                            MojCmd.ExecuteNonQuery()
                        End If
                    End With
                Next
            End If
        Next
        DodatnoNov = True
    End Function


    ''' <summary>
    ''' The group's rows are deleted first, so DodatnoNov writes a complete new set; in the reverse
    ''' order the delete would remove the rows just written.
    ''' </summary>
    Protected Overrides Function DodatnoIzm(ByVal MojCmd As SqlCommand) As Boolean

        'Brisi gi privilegiite
        DodatnoBrisi(MojCmd)
        'ZapisiNovi
        DodatnoNov(MojCmd)
        DodatnoIzm = True
    End Function


    ''' <summary>
    ''' Removes every stored privilege row of the group in bGrupa.
    ''' </summary>
    Protected Overrides Function DodatnoBrisi(ByVal MojCmd As SqlCommand) As Boolean

        'Ja brisi GrKor i site podlogi
        With MojCmd
            .CommandText = "sp_BrisiPrivilegii"
            .Parameters.Clear()

            .Parameters.Add(New SqlParameter("@Sifra_GrKor", bGrupa))
            .ExecuteNonQuery()
        End With

        DodatnoBrisi = True
    End Function

    ''' <summary>
    ''' The key counts as complete when the trimmed group key is not empty.
    ''' </summary>
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        If bGrupa.Trim = "" Then
            KompletenKluc = False
        Else
            KompletenKluc = True
        End If
    End Function


#End Region


#Region " Specifichen Podigni i Reset "


    ''' <summary>
    ''' Stores the group key and then calls the inherited Podigni with the self-load flag False.
    ''' </summary>
    Public Overloads Function Podigni(ByVal Grupa As String, ByVal StaviPrazniSamoZaMesto As String, ByVal OpcPostoi As PodigniOpcii, ByRef NasaGreska As Greski) As Boolean
        'Otvori gi granitie so:	
        'OpcPostoi = AkoIzgubi 

        bGrupa = Grupa
        Podigni = Podigni(False, OpcPostoi, NasaGreska)
    End Function


    ''' <summary>
    ''' Reloads the current group with PostoiNepostoi, discarding the error details returned in
    ''' Temp.
    ''' </summary>
    Private Function SebePodigni() As Boolean
        Dim Temp As Greski

        SebePodigni = Podigni(True, PodigniOpcii.PostoiNepostoi, Temp)
    End Function


    ''' <summary>
    ''' Sets all seven flags of every entry to "N", including Operac_DefMoze, so a following load
    ''' starts from the same base each time. Slots that are Nothing are skipped.
    ''' </summary>
    Private Sub DefaultPrivilegii()
        Dim acPriv() As Privilegija
        Dim i As Integer
        Dim j As Integer

        'Celosno reset
        If bSitePrivil Is Nothing Then Exit Sub

        For i = 0 To UBound(bSitePrivil)
            acPriv = bSitePrivil(i)
            If Not (acPriv Is Nothing) Then
                For j = 1 To UBound(acPriv)
                    With acPriv(j)
                        .Operac_DefMoze = "N"
                        .Gener_Moze = "N"
                        .Gener_NeMoze = "N"
                        .Vnes = "N"
                        .Izmena = "N"
                        .Brisenje = "N"
                        .Pregled = "N"
                    End With
                Next
            End If
        Next

    End Sub


#End Region


#Region " Polnenje na bSitePrivil "


    ''' <summary>
    ''' Sizes bSitePrivil for both menu lists together. For example, with five menus (UBound 4) and
    ''' three additional menus (UBound 2), the upper bound is 4+1+2 = 7, which gives eight slots.
    ''' The counter starts at -1 because Polni_Grupa_Privilegii adds 1 before each use, so the first
    ''' menu fills slot 0 and the last fills slot 7.
    ''' </summary>
    Sub PolniPrivilegii()
        Dim acMdiDef As String()()               'Vo ova ja zimam definicijata od modPrv.vb
        Dim acMdiDodDef As String()()            'Vo ova ja zimam definicijata od modPrv.vb

        Dim intPopolneti As Integer       'Vo ova e brojot na popolneti elementi vo DefiniciiTek
        Dim i As Integer

        acMdiDef = MeniDef.MdiMeniDefinicija
        acMdiDodDef = MeniDef.MdiMeniDodatniDefinicija

        'Namali ja na -1 zosto napolno ama prviot se zema voedno so sledniot
        intPopolneti = -1

        'Prvo napolni so MdiMeniDefinicija.
        'So isti format kako sto izleguva od va11_Prvilegii
        ReDim bSitePrivil(UBound(acMdiDef) + 1 + UBound(acMdiDodDef))
        Call Polni_Grupa_Privilegii(acMdiDef, intPopolneti)
        ' The same ByRef counter continues here, so the additional menus are placed right after
        ' the main ones.
        Call Polni_Grupa_Privilegii(acMdiDodDef, intPopolneti)

        ' Every new entry is set to the "N" defaults before any load.
        Call DefaultPrivilegii()

    End Sub


    Private Sub Polni_Grupa_Privilegii(ByVal acMeni As String()(), ByRef Popolneti As Integer)

        Dim i As Integer

        'Proodi ja ovaa This Grupa od Meniata.  Vo Bitno Poleto e imeto na formata
        For i = 0 To UBound(acMeni)
            Popolneti += 1
            Call Polni_1_Privilegii(acMeni(i), Popolneti)
        Next
    End Sub


    ''' <summary>
    ''' Builds one menu's entries from its strings, skipping every string that ends in "+" and every
    ''' "-". For example, {"A", "-", "B+", "C"} gives two entries, with Operacija "A" and "C".
    ''' </summary>
    Private Sub Polni_1_Privilegii(ByVal EdnoMeni() As String, ByVal TekIndex As Integer)
        Dim acTekGrupa() As Privilegija
        Dim i As Integer
        Dim Operacija As String
        Dim Broj As Integer

        'Proodi ja ovoj TekMeniZaGrupata
        Broj = -1
        For i = 0 To UBound(EdnoMeni)
            Operacija = EdnoMeni(i)
            If Operacija.EndsWith("+") Then GoTo SledeniJas
            If Operacija = "-" Then GoTo SledeniJas

            Broj += 1
            ReDim Preserve acTekGrupa(Broj)

            acTekGrupa(Broj).Operacija = EdnoMeni(i)
SledeniJas:
        Next
        ' If every string was skipped, acTekGrupa stays Nothing, which is why the loops over
        ' bSitePrivil test each slot for Nothing.
        bSitePrivil(TekIndex) = acTekGrupa

    End Sub


#End Region


#Region " Properties "


    '-------------	property Grupa	---------
    Public Property Grupa() As String
        Get
            Grupa = bGrupa
        End Get
        Set(ByVal Value As String)
            ' Setting the same value does nothing. Any other value is trimmed and, if it is not
            ' empty, the group is reloaded at once.
            If Value = bGrupa Then Exit Property
            bGrupa = Value.Trim
            If Not bGrupa = "" Then
                SebePodigni()
            End If
        End Set
    End Property
    '-------------	property Grupa	---------

    Public ReadOnly Property SitePrivil() As Privilegija()()
        Get
            ' Returns the array itself, not a copy, so changes made by callers go straight into
            ' the values that DodatnoNov saves.
            Return bSitePrivil
        End Get
    End Property


    '0----------------------------------	End property	---
#End Region


    ''' <summary>
    ''' One operation of a menu together with its flags, which hold "D" or "N" after a reset or load
    ''' and may be blanked to "" by DodatnoNov before saving.
    ''' </summary>
    Public Structure Privilegija
        Public Operacija As String
        Public Operac_DefMoze As String
        Public Gener_Moze As String
        Public Gener_NeMoze As String
        Public Vnes As String
        Public Izmena As String
        Public Brisenje As String
        Public Pregled As String
        Public NaEkranPrez() As OpstCheckBox
    End Structure


    Dim bGrupa As String
    Dim bSitePrivil()() As Privilegija  'Pr(a)(b) (a)=Broj_Na_Grupa (b)=Broj_na_Operacija
    Dim pGrupa As String
End Class
