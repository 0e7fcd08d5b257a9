' Holds a grid of "D"/"N" privilege flags for one user group, with one entry for every
' organisational unit and one for every firm, and saves it through stored procedures.
' PolniPrivilegii has to run first. It builds both arrays from pl_Matic_Pregled and sets every
' entry to the default. Loading a group (PodigniDodatno) overlays its stored rows onto matching
' entries. Saving (DodatnoIzm) deletes all of the group's rows and writes back only entries that
' grant something. Listeners receive DodeliOdObj after loads and resets, and read the result
' through SitePrivil.
Option Strict On
Option Explicit On 

Public Class BazaPrivOrgTip
    Inherits BazaOpstObj

    ''' <summary>
    ''' Gener_Moze/Gener_NeMoze act as a pair: "D"/"N" or "N"/"D" picks one of the two general
    ''' settings, and "N"/"N" means the four individual flags Vnes, Izmena, Brisenje and Pregled
    ''' decide.
    ''' </summary>
    Public Structure PrivOrgTip
        Public Sifra As String
        Public Opis As String
        Public Gener_Moze As String
        Public Gener_NeMoze As String
        Public Vnes As String
        Public Izmena As String
        Public Brisenje As String
        Public Pregled As String
        Public NaEkranPrez() As OpstCheckBox
    End Structure
    ''' <summary>
    ''' The value picks the slot of bSitePrivil and tells Dodatno_1_Nov whether Sifra goes to the
    ''' Sifra_oe or the Sifra_firma parameter.
    ''' </summary>
    Private Enum PrivOrgTipTipovi
        OrgEd = 0
        Firmi = 1
    End Enum

    Public Event DodeliOdObj()
    Public Event SmenetBroj()

    'nosiv DB objekt za privilegiite
    Private bSitePrivil(3)() As PrivOrgTip
    '0=OrgEd
    '1=Firmi
    Private bGrupa As String
    Private pGrupa As String


    Public Overrides Function InternoIme() As String
        Return "Privilegii po OrgEd/Firmi"
    End Function

    Protected Overrides Sub KlucReset()
        'Ne rezetirame privilegii
        bGrupa = ""
    End Sub

    Protected Overrides Sub SmestiKluc(ByVal ID As String)
        'Baranje: Ne rezetirame privilegii
        bGrupa = ID
    End Sub

    ''' <summary>
    ''' Entries are put back to the default values rather than removed, so the lists of units and
    ''' firms built by PolniPrivilegii survive a reset.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        DefaultPrivilegii()
        RaiseEvent DodeliOdObj()
    End Sub

    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    ''' <summary>
    ''' Insert and update both run pl_ZacuvajNisto; the privilege rows themselves are written by the
    ''' DodatnoNov and DodatnoIzm commands.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajNisto"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajNisto"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
    End Sub
    ''' <summary>
    ''' Removing the group's stored rows is done in DodatnoBrisi, not by this command.
    ''' </summary>
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajNisto"
            .Parameters.Clear()
        End With
    End Sub
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Return True
    End Function

    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
    End Sub

    ''' <summary>
    ''' Every stored row for bGrupa is applied in turn. Entries without a stored row keep what they
    ''' held before, which is the default after PolniPrivilegii or DrugoReset.
    ''' </summary>
    Protected Overrides Sub PodigniDodatno(ByVal cnTek As SqlClient.SqlConnection)
        Dim cmd As New SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader

        With cmd
            .Connection = cnTek
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_PodigniGrOrgTip"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_GrKor", bGrupa))
        End With
        dr = cmd.ExecuteReader()
        With dr
            Do While .Read()
                AzurPrivOdBaza(dr, False)
            Loop
            .Close()
        End With
        RaiseEvent DodeliOdObj()
    End Sub
    ''' <summary>
    ''' The row is routed by which key is filled. Only Sifra_Oe means the unit array and only
    ''' Sifra_firma means the firm array; a row with both or neither filled changes nothing.
    ''' </summary>
    Private Sub AzurPrivOdBaza(ByVal sqlReader As SqlClient.SqlDataReader, ByVal OdOper As Boolean)
        Dim rGenerMoze As String, rVnes As String, rIzm As String, rBrs As String, rPre As String
        Dim rSifra_Oe As String, rSifra_Firma As String
        rSifra_Oe = Konv.ObjVoStr(sqlReader("Sifra_Oe"))
        rSifra_Firma = Konv.ObjVoStr(sqlReader("Sifra_firma"))

        rGenerMoze = Konv.ObjVoStr(sqlReader("Gener_Moze"))
        rVnes = Konv.ObjVoStr(sqlReader("vnes"))
        rIzm = Konv.ObjVoStr(sqlReader("izmena"))
        rBrs = Konv.ObjVoStr(sqlReader("brisenje"))
        rPre = Konv.ObjVoStr(sqlReader("pregled"))

        If rSifra_Oe <> "" AndAlso rSifra_Firma = "" Then
            AzurPrivOdPrivilegii(bSitePrivil(0), rSifra_Oe, rGenerMoze, rVnes, rIzm, rBrs, rPre)
        ElseIf rSifra_Oe = "" AndAlso rSifra_Firma <> "" Then
            AzurPrivOdPrivilegii(bSitePrivil(1), rSifra_Firma, rGenerMoze, rVnes, rIzm, rBrs, rPre)
        End If

    End Sub
    ''' <summary>
    ''' The first entry whose Sifra equals rSifra is updated, and a code absent from the array is
    ''' ignored. For example, rGenerMoze "D" gives "D"/"N" and leaves the four flags untouched,
    ''' while rGenerMoze "" gives "N"/"N" and copies each flag, with any value other than "D"
    ''' becoming "N".
    ''' </summary>
    Private Sub AzurPrivOdPrivilegii(ByRef acTekPole() As PrivOrgTip, ByVal rSifra As String, ByVal rGenerMoze As String, ByVal rVnes As String, ByVal rIzm As String, ByVal rBrs As String, ByVal rPre As String)
        If acTekPole Is Nothing Then Exit Sub
        Dim I As Integer, U As Integer
        Dim bb As Integer = -1
        For I = 0 To UBound(acTekPole, 1)
            If acTekPole(I).Sifra = rSifra Then bb = I : Exit For
        Next
        If bb < 0 Then Exit Sub
        U = bb
        If rGenerMoze = "D" Then
            acTekPole(U).Gener_Moze = "D"
            acTekPole(U).Gener_NeMoze = "N"
        ElseIf rGenerMoze = "N" Then
            acTekPole(U).Gener_Moze = "N"
            acTekPole(U).Gener_NeMoze = "D"
        Else
            acTekPole(U).Gener_Moze = "N"
            acTekPole(U).Gener_NeMoze = "N"
            If rVnes = "D" Then
                acTekPole(U).Vnes = "D"
            Else
                acTekPole(U).Vnes = "N"
            End If
            If rIzm = "D" Then
                acTekPole(U).Izmena = "D"
            Else
                acTekPole(U).Izmena = "N"
            End If
            If rBrs = "D" Then
                acTekPole(U).Brisenje = "D"
            Else
                acTekPole(U).Brisenje = "N"
            End If
            If rPre = "D" Then
                acTekPole(U).Pregled = "D"
            Else
                acTekPole(U).Pregled = "N"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only the command text is set here; the group's stored rows are read separately in
    ''' PodigniDodatno.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "sp_PodigniOperacija"
            .Parameters.Clear()
        End With
    End Sub
    ''' <summary>
    ''' Unit entries are written before firm entries, all on the same command object.
    ''' </summary>
    Protected Overloads Overrides Function DodatnoNov(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        'Dodatno zacuvuvanje za oddelenija
        Dodatno_1_Nov(MojCmd, bSitePrivil(0), PrivOrgTipTipovi.OrgEd)

        'Dodatno zacuvuvanje za firmite
        Dodatno_1_Nov(MojCmd, bSitePrivil(1), PrivOrgTipTipovi.Firmi)

        Return True
    End Function

    ''' <summary>
    ''' Entries are normalised in place, so after a save the arrays seen through SitePrivil change.
    ''' "D"/any clears the four flags and is saved with Gener_Moze "D". "N"/"D" clears them and sets
    ''' Gener_Moze "N", then is skipped because no flag is "D", as is "D"/"D". "N"/"N" gets
    ''' Gener_Moze "" and is saved only if some flag is "D".
    ''' </summary>
    Private Function Dodatno_1_Nov(ByVal MojCmd As SqlClient.SqlCommand, ByVal acPole() As PrivOrgTip, ByVal TipSifra As PrivOrgTipTipovi) As Boolean
        If acPole Is Nothing Then Return True

        Dim I As Integer, Daj_Oe As Integer, Daj_Firma As Integer

        For I = 0 To UBound(acPole, 1)
            With acPole(I)
                If acPole(I).Gener_NeMoze = "D" OrElse acPole(I).Gener_Moze = "D" Then
                    .Vnes = ""
                    .Izmena = ""
                    .Brisenje = ""
                    .Pregled = ""
                    If acPole(I).Gener_NeMoze = "D" Then
                        acPole(I).Gener_Moze = "N"
                    End If
                Else
                    acPole(I).Gener_Moze = ""
                End If

                If acPole(I).Gener_Moze <> "D" Then
                    If acPole(I).Vnes = "D" OrElse acPole(I).Izmena = "D" OrElse acPole(I).Brisenje = "D" OrElse acPole(I).Pregled = "D" Then
                    Else
                        Continue For
                    End If
                End If

                Daj_Oe = 0 : Daj_Firma = 0
                ' Sifra must convert with CInt. The key that does not match TipSifra stays 0 and
                ' is sent as DBNull, so each row carries one key; a Sifra of "0" is also sent as
                ' DBNull.
                If TipSifra = PrivOrgTipTipovi.OrgEd Then
                    Daj_Oe = CInt(acPole(I).Sifra)
                ElseIf TipSifra = PrivOrgTipTipovi.Firmi Then
                    Daj_Firma = CInt(acPole(I).Sifra)
                End If
                ' The text and parameters are rebuilt for every row because the same command
                ' serves every row.
                MojCmd.CommandText = "pl_ZacuvajPrivOrgTip"
                MojCmd.Parameters.Clear()
                MojCmd.Parameters.Add(New SqlClient.SqlParameter("@Sifra_GrKor", bGrupa))
                MojCmd.Parameters.Add(New SqlClient.SqlParameter("@Sifra_oe", IIf(Daj_Oe = 0, DBNull.Value, Daj_Oe)))
                MojCmd.Parameters.Add(New SqlClient.SqlParameter("@Sifra_firma", IIf(Daj_Firma = 0, DBNull.Value, Daj_Firma)))
                MojCmd.Parameters.Add(New SqlClient.SqlParameter("@Gener_moze", .Gener_Moze))
                MojCmd.Parameters.Add(New SqlClient.SqlParameter("@Vnes", .Vnes))
                MojCmd.Parameters.Add(New SqlClient.SqlParameter("@Izmena", .Izmena))
                MojCmd.Parameters.Add(New SqlClient.SqlParameter("@Brisenje", .Brisenje))
                MojCmd.Parameters.Add(New SqlClient.SqlParameter("@Pregled", .Pregled))
                MojCmd.ExecuteNonQuery()
            End With
        Next

        Return True
    End Function
    ''' <summary>
    ''' The delete must run before the inserts; otherwise it would also remove the rows just
    ''' written.
    ''' </summary>
    Protected Overrides Function DodatnoIzm(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        'Dodatno zacuvuvanje za oddelenija
        DodatnoBrisi(MojCmd)
        DodatnoNov(MojCmd)
        Return True
    End Function
    Protected Overrides Function DodatnoBrisi(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        With MojCmd
            .CommandText = "pl_BrisiSitePrivOrgTip"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_GrKor", bGrupa))
            .ExecuteNonQuery()
        End With

        Return True
    End Function
    ''' <summary>
    ''' Only the group key counts, and a blank or spaces-only value means the key is incomplete.
    ''' </summary>
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        If bGrupa.Trim = "" Then Return False

        Return True
    End Function
    ''' <summary>
    ''' The group is stored before the base load runs, so PodigniDodatno queries that group.
    ''' </summary>
    Public Overloads Function Podigni(ByVal Grupa As String, ByVal StaviPrazniSamoZaMesto As String, ByVal OpcPostoi As PodigniOpcii, ByRef NasaGreska As Greski) As Boolean
        bGrupa = Grupa
        Return Podigni(False, OpcPostoi, NasaGreska)
    End Function
    ''' <summary>
    ''' The current bGrupa is reloaded with PostoiNepostoi, and the error details are not passed
    ''' back to the caller.
    ''' </summary>
    Private Function SebePodigni() As Boolean
        Dim tGreska As Greski
        Return Podigni(True, PodigniOpcii.PostoiNepostoi, tGreska)
    End Function

    ''' <summary>
    ''' Before PolniPrivilegii the inner arrays are Nothing, and Def_1_Privilegii skips them.
    ''' </summary>
    Private Sub DefaultPrivilegii()
        If bSitePrivil Is Nothing Then Exit Sub
        Def_1_Privilegii(bSitePrivil(0))
        Def_1_Privilegii(bSitePrivil(1))
    End Sub

    ''' <summary>
    ''' The default is general denial: "N"/"D" with all four flags "N".
    ''' </summary>
    Private Sub Def_1_Privilegii(ByVal acPriv() As PrivOrgTip)
        Dim I As Integer
        If acPriv Is Nothing Then Exit Sub

        For I = 0 To UBound(acPriv, 1)
            With acPriv(I)
                .Gener_Moze = "N"
                .Gener_NeMoze = "D"
                .Vnes = "N"
                .Izmena = "N"
                .Brisenje = "N"
                .Pregled = "N"
            End With
        Next
    End Sub

    ''' <summary>
    ''' The outer array is rebuilt with slots 0 to 2, and only slots 0 (units) and 1 (firms) are
    ''' filled. Any values loaded earlier are discarded and replaced with defaults.
    ''' </summary>
    Public Sub PolniPrivilegii()
        ReDim bSitePrivil(2)
        Iniciraj_Pole(bSitePrivil(0), "OrgEd", "Sifra_oe", "Imeorg")
        Iniciraj_Pole(bSitePrivil(1), "Firmi", "Sifra_firma", "ImeFirma")
        DefaultPrivilegii()
    End Sub

    ''' <summary>
    ''' The array grows by one element per row through ReDim Preserve, in reader order. The column
    ''' names are parameters, so the same routine serves both tables. When no rows come back, acPriv
    ''' is left as it was, which is Nothing after the ReDim in PolniPrivilegii.
    ''' </summary>
    Private Sub Iniciraj_Pole(ByRef acPriv() As PrivOrgTip, ByVal wImeTabela As String, ByVal wPoleSifra As String, ByVal wPoleIme As String)
        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim cmdText As String
        Dim KomOponentaOpis As String, bb As Integer, KomPSifra As String
        cmd = New SqlClient.SqlCommand
        cmdText = "pl_Matic_Pregled"

        With cmd
            .Connection = cn
            .CommandTimeout = 60
            .CommandType = CommandType.StoredProcedure
            .CommandText = cmdText
            ' The table name is sent as Char(10), and both "OrgEd" and "Firmi" fit.
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", SqlDbType.Char, 10)).Value = wImeTabela
            dr = .ExecuteReader()
        End With
        bb = -1
        With dr
            Do While .Read()
                KomPSifra = Konv.ObjVoStr(dr.Item(wPoleSifra))
                KomOponentaOpis = Konv.ObjVoStr(dr.Item(wPoleIme))
                bb = bb + 1
                ReDim Preserve acPriv(bb)
                acPriv(bb).Sifra = KomPSifra
                acPriv(bb).Opis = KomOponentaOpis
            Loop
            .Close()
        End With
    End Sub
    Private Sub Iniciraj_Dok(ByVal acPriv() As PrivOrgTip)
    End Sub

    Public Property Grupa() As String
        Get
            Return bGrupa
        End Get
        Set(ByVal Value As String)
            ' The untrimmed value is compared, the trimmed one is stored, and a reload happens
            ' only when the result is non-blank. Setting a blank group keeps the arrays as they
            ' are.
            If Value <> bGrupa Then
                bGrupa = Value.Trim
                If bGrupa <> "" Then SebePodigni()
            End If
        End Set
    End Property
    ''' <summary>
    ''' The outer array itself is returned, so edits made by callers land in the entries that
    ''' DodatnoNov later saves.
    ''' </summary>
    Public ReadOnly Property SitePrivil() As PrivOrgTip()()
        Get
            Return bSitePrivil
        End Get
    End Property

End Class
