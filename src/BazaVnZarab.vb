' Keeps one record keyed by Sifra_Firma, Sif_Rabot and GodMes, with its array of VnZarab items,
' and maps it to stored procedures through the BazaOpstObj overrides. The header row goes through
' the pl_*MesPodRab procedures, built from ParamKluc followed by ParamDod. PodigniDodatno reads
' the items. CistoDodatnoNov writes them back with one procedure call per item. An update first
' deletes every stored item through DodBrs and then reinserts the current array. Assigning the
' last missing part of the key loads the record at once, and DodeliOdObj is raised after each
' reset and load.
Option Strict On
Imports System.Data.SqlClient
Public Class BazaVnZarab
    Inherits BazaOpstObj

    'Polinja so zaedničkite promenlivi so VnZarab
    'Klučen par

    Public Event DodeliOdObj()
    Dim bSifra_Firma As String
    Dim bSif_Rabot As String
    Dim bGodMes As String
    'Stavki
    Dim bSif_Zarab As String
    Dim bSifra_Oe As String
    Dim bBr_Prijava As String
    Dim bKomentar As String
    Dim bSati As Integer
    Dim bIznos As Decimal

    Dim bBodovi As Decimal
    Dim bProcent As Decimal
    Dim bKolicina As Decimal
    Dim bCelo_Osl As String
    Dim bProc_Osl As Decimal
    Dim bVred_Bod As Decimal
    Dim bProc_Ostv As Decimal
    Dim bBr_Boda As Decimal
    Dim bKorekcija As Decimal

    ''' <summary>
    ''' Item rows for the current key. PodigniDodatno fills this array, and DrugoReset sets it to a
    ''' zero-length array, which gives UBound -1 so the item loops run no times.
    ''' </summary>
    Dim bStavki() As VnZarab


    Public Overrides Function InternoIme() As String
        Return "VnZarab"
    End Function
    ''' <summary>
    ''' Only two parts of the key are cleared here, so bGodMes keeps its value across this reset.
    ''' </summary>
    Protected Overrides Sub KlucReset()
        bSifra_Firma = ""
        bSif_Rabot = ""
    End Sub
    ''' <summary>
    ''' Clears the non-key header values and the item array, then raises DodeliOdObj so listeners
    ''' can re-read the empty state.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        bCelo_Osl = ""
        bKomentar = ""
        bProc_Osl = 0
        bVred_Bod = 0
        bProc_Ostv = 0
        bBr_Boda = 0
        bKorekcija = 0
        ReDim bStavki(-1)
        RaiseEvent DodeliOdObj()
    End Sub
    ''' <summary>
    ''' When SebePodigni is True the object's own b-prefixed key is sent. When it is False, the key
    ''' comes from the pSifra_Firma, pSif_Rabot and pGodMes fields.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniMesPodRab"
            .Parameters.Clear()
            If SebePodigni Then
                ParamKluc(MojCmd)
            Else
                ParamKluc_OdParam(MojCmd)
            End If
        End With
    End Sub
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    ''' <summary>
    ''' ParamKluc clears the collection before adding the key, and ParamDod then appends the header
    ''' values. The key therefore always comes first and nothing from an earlier call is left
    ''' behind.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajMesPodRab"
            ParamKluc(MojCmd)
            ParamDod(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniMesPodRab"
            ParamKluc(MojCmd)
            ParamDod(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiMesPodRab"
            ParamKluc(MojCmd)
        End With
    End Sub
    ''' <summary>
    ''' Lets callers trigger the same ObrabCepnat(True) call that the item setter makes when
    ''' contents change.
    ''' </summary>
    Public Sub ForsCepnat()
        ObrabCepnat(True)
    End Sub
    Protected Sub ParamDod(ByVal MojCmd As SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlParameter("@Celo_Osl", bCelo_Osl))
            .Parameters.Add(New SqlParameter("@Proc_Osl", bProc_Osl))
            .Parameters.Add(New SqlParameter("@Vred_Bod", bVred_Bod))
            .Parameters.Add(New SqlParameter("@Proc_Ostv", bProc_Ostv))
            .Parameters.Add(New SqlParameter("@Br_Boda", bBr_Boda))
            .Parameters.Add(New SqlParameter("@Komentar", bKomentar))
            .Parameters.Add(New SqlParameter("@Korekcija", bKorekcija))
        End With
    End Sub
    ''' <summary>
    ''' Sends each item that has both Sif_Zarab and Br_Prijava as a separate pl_ZacuvajVnZarab call,
    ''' and skips every other item without notice. ParamKluc is called for each item because it
    ''' clears the previous item's parameters. Empty Sif_Progr, Sifra_Prj and KomentG are sent as
    ''' DBNull instead of an empty string. The result is True whenever the loop finishes, so a
    ''' failing call reaches the caller only as an exception.
    ''' </summary>
    Protected Function CistoDodatnoNov(ByVal MojCmd As SqlCommand) As Boolean
        With MojCmd
            Dim i As Integer
            For i = 0 To UBound(bStavki)
                If bStavki(i).Sif_Zarab <> "" And bStavki(i).Br_Prijava <> "" Then
                    .CommandText = "pl_ZacuvajVnZarab"
                    ParamKluc(MojCmd)
                    .Parameters.Add(New SqlParameter("@Sif_Progr", IIf(bStavki(i).Sif_Progr = "", DBNull.Value, bStavki(i).Sif_Progr)))
                    .Parameters.Add(New SqlParameter("@Sifra_Prj", IIf(bStavki(i).Sifra_Prj = "", DBNull.Value, bStavki(i).Sifra_Prj)))
                    .Parameters.Add(New SqlParameter("@Br_Prijava", bStavki(i).Br_Prijava))
                    .Parameters.Add(New SqlParameter("@Sif_Zarab", bStavki(i).Sif_Zarab))
                    .Parameters.Add(New SqlParameter("@Sifra_Oe", bStavki(i).Sifra_Oe))
                    .Parameters.Add(New SqlParameter("@Sati", bStavki(i).Sati))
                    .Parameters.Add(New SqlParameter("@Iznos", bStavki(i).Iznos))
                    .Parameters.Add(New SqlParameter("@Bodovi", bStavki(i).Bodovi))
                    .Parameters.Add(New SqlParameter("@Procent", bStavki(i).Procent))
                    .Parameters.Add(New SqlParameter("@Kolicina", bStavki(i).Kolicina))
                    .Parameters.Add(New SqlParameter("@Komentar", IIf(bStavki(i).KomentG = "", DBNull.Value, bStavki(i).KomentG)))
                    .Parameters.Add(New SqlParameter("@Polen", bStavki(i).PoleN))
                    .ExecuteNonQuery()
                End If
            Next i
        End With
        Return True
    End Function
    Protected Overrides Function DodatnoNov(ByVal MojCmd As SqlCommand) As Boolean
        Return CistoDodatnoNov(MojCmd)
    End Function
    Protected Function DodBrs(ByVal MojCmd As SqlCommand) As Boolean
        Dim NasaGreska As Integer
        Dim X As Boolean = False
        Try
            With MojCmd
                .CommandText = "pl_BrisiVnZarab"
                ParamKluc(MojCmd)
                .Parameters.Add(New SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                .ExecuteNonQuery()
                NasaGreska = Convert.ToInt32(.Parameters("@Greska").Value)
                If NasaGreska = 0 Then
                    X = True
                Else
                    X = False
                End If
            End With
        Catch ex As Exception
            MsgBox("DodBrs: " & ex.Message)
        End Try
        Return X
    End Function
    Protected Overrides Function DodatnoIzm(ByVal MojCmd As SqlCommand) As Boolean
        'Čistina, ak nema stavki vo vnzarab odnosniot zapis vo mespodrab šte bide zabrišan od okidarot
        If Not DodBrs(MojCmd) Then Return False
        ' This runs only after the delete succeeded, so an item the caller removed from the array
        ' is not reinserted. If the delete fails, nothing is inserted.
        Return DodatnoNov(MojCmd)
    End Function
    Protected Overrides Function DodatnoBrisi(ByVal MojCmd As SqlCommand) As Boolean
        ' zapisot vo Mespodrab ce se izbrise preku triger
        Return DodBrs(MojCmd)
    End Function
    ''' <summary>
    ''' Checks the key in the order Sifra_Firma, GodMes, Sif_Rabot and reports only the first empty
    ''' part. For example, with both Sifra_Firma and GodMes empty, the message names only the firm
    ''' code. No database call is made here.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlConnection) As Boolean
        Dim PorakaToj As String = resTek.GetString("nevneseno")
        Dim Poraka As String = resTek.GetString("pole")
        Dim A As String = ""
        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If
        If bSifra_Firma = "" Then
            A = resTek.GetString("m-siffirma")
        ElseIf bGodMes = "" Then
            A = resTek.GetString("m-godmes")
        ElseIf bSif_Rabot = "" Then
            A = resTek.GetString("m-sifrab")
        End If
        If A <> "" Then
            NasaGreska.Poraka = PorakaToj & Poraka & A
            Return False
        End If
        Return True
    End Function
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlDataReader, ByVal DaliSifra As Boolean)
        Dim i As Integer = -1
        Try
            ' The key columns are copied only when DaliSifra is set. Otherwise the key already
            ' held by the object is kept.
            If DaliSifra Then
                bSifra_Firma = Convert.ToString(sqlRead("Sifra_Firma"))
                bSif_Rabot = Convert.ToString(sqlRead("Sif_Rabot"))
                bGodMes = Convert.ToString(sqlRead("GodMes"))
            End If
            bCelo_Osl = Convert.ToString(sqlRead("Celo_Osl"))
            bProc_Osl = Konv.ObjVoDec(sqlRead("Proc_Osl"))
            bVred_Bod = Konv.ObjVoDec(sqlRead("Vred_Bod"))
            bProc_Ostv = Konv.ObjVoDec(sqlRead("Proc_Ostv"))
            bBr_Boda = Konv.ObjVoDec(sqlRead("Br_Boda"))
            bKomentar = Konv.ObjVoStr(sqlRead("Komentar"))
            bKorekcija = Konv.ObjVoDec(sqlRead("Korekcija"))
        Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
        End Try
    End Sub
    Protected Overrides Sub PodigniDodatno(ByVal cnTek As SqlConnection)
        'pl_PodigniVnZarab @Sifra_Firma, @Sif_Rabot, @GODMES
        Dim i As Integer = -1
        Dim Rez As SqlDataReader
        Dim BrInc As Integer

        Dim MojCmd As New SqlCommand

        ' The array starts with 21 slots (0 to 20) and grows by 100 slots when full. With 25 rows,
        ' the 22nd row (i = 21) grows it to indices 0 to 120, and the final ReDim trims it to 25
        ' items. With no rows, i stays -1 and the array ends up empty.
        BrInc = 20
        ReDim bStavki(20)
        With MojCmd
            .Connection = cnTek
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_PodigniVnZarab"
            ' Reuses ParamKluc, so items are always read for the object's own key, even when the
            ' header was loaded by parameter.
            ParamKluc(MojCmd)
        End With

        Rez = MojCmd.ExecuteReader()
        Do While Rez.Read()
            i += 1
            If i > BrInc Then
                BrInc = BrInc + 100
                ReDim Preserve bStavki(BrInc)
            End If

            With bStavki(i)
                .Sif_Progr = Konv.ObjVoStr(Rez("Sif_Progr"))
                .Ime_Progr = Konv.ObjVoStr(Rez("Ime_Progr"))
                .Sifra_Prj = Konv.ObjVoStr(Rez("Sifra_Prj"))
                .ImePrj = Konv.ObjVoStr(Rez("ImePrj"))
                .Br_Prijava = Convert.ToString(Rez("Br_Prijava"))
                .Sif_Zarab = Convert.ToString(Rez("Sif_Zarab"))
                .Ime_Zarab = Convert.ToString(Rez("Ime_Zarab"))
                .Sifra_Oe = Convert.ToString(Rez("Sifra_Oe"))
                .Procent = Konv.ObjVoDec(Rez("Procent"))
                .Sati = Konv.ObjVoInt(Rez("Sati"))
                .Bodovi = Konv.ObjVoDec(Rez("Bodovi"))
                .Kolicina = Konv.ObjVoDec(Rez("Kolicina"))
                .Iznos = Konv.ObjVoDec(Rez("Iznos"))
                .KomentG = Konv.ObjVoStr(Rez("Komentar"))
                .PoleN = Konv.ObjVoStr(Rez("PoleN"))
            End With
        Loop
        Rez.Close()
        ReDim Preserve bStavki(i)
    End Sub
    ''' <summary>
    ''' Clears all parameters first, so every command built from it starts with exactly these three
    ''' key parameters.
    ''' </summary>
    Private Sub ParamKluc(ByVal MojCmd As SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sifra_Firma", bSifra_Firma))
            .Parameters.Add(New SqlParameter("@Sif_Rabot", bSif_Rabot))
            .Parameters.Add(New SqlParameter("@GODMES", bGodMes))
        End With
    End Sub
    ''' <summary>
    ''' Key used by ParamKluc_OdParam in place of the b-prefixed key when ParamPodigni is called
    ''' with SebePodigni False.
    ''' </summary>
    Dim pSifra_Firma As String
    Dim pSif_Rabot As String
    Dim pGodMes As String
    Private Sub ParamKluc_OdParam(ByVal MojCmd As SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sifra_Firma", pSifra_Firma))
            .Parameters.Add(New SqlParameter("@Sif_Rabot", pSif_Rabot))
            .Parameters.Add(New SqlParameter("@GODMES", pGodMes))
        End With
    End Sub
    ''' <summary>
    ''' Both GledajBroj values give the same answer. All three key parts must be non-empty.
    ''' </summary>
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        If bSifra_Firma = "" Then Return False
        If bSif_Rabot = "" Then Return False
        If bGodMes = "" Then Return False
        Return True
    End Function
    ''' <summary>
    ''' DodeliOdObj is raised after the load whether it succeeded or not, so bound views refresh
    ''' either way.
    ''' </summary>
    Public Overloads Function Podigni(ByVal OpcPostoi As PodigniOpcii, ByRef NasaGreska As Greski) As Boolean
        Dim TmpBool As Boolean = Podigni(False, OpcPostoi, NasaGreska)
        RaiseEvent DodeliOdObj()
        Return TmpBool
    End Function
    ''' <summary>
    ''' Loads with PostoiNepostoi and no error holder, then raises DodeliOdObj. The key setters call
    ''' this once the key is complete.
    ''' </summary>
    Private Function SebePodigni() As Boolean
        Dim x As Boolean = Podigni(True, PodigniOpcii.PostoiNepostoi, Nothing)
        RaiseEvent DodeliOdObj()
        Return x
    End Function
    Public Property Sifra_Firma() As String
        Get
            Return bSifra_Firma
        End Get
        Set(ByVal Value As String)
            ' The key setters do not call ObrabCepnat. Setting all three parts in turn loads only
            ' when the last one is filled, and changing any part afterwards reloads.
            bSifra_Firma = Value.Trim()
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property
    Public Property GodMes() As String
        Get
            Return bGodMes
        End Get
        Set(ByVal Value As String)
            bGodMes = Value.Trim()
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property
    Public Property Sif_Rabot() As String
        Get
            Return bSif_Rabot
        End Get
        Set(ByVal Value As String)
            bSif_Rabot = Value.Trim()
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property
    ''' <summary>
    ''' The incoming array is copied first, so later changes to the caller's array do not reach
    ''' this object. ObrabCepnat is called when the length changes and for positions whose
    ''' contents differ.
    ''' </summary>
    Public Property StavkiVnZarab() As VnZarab()
        Get
            Return bStavki
        End Get
        Set(ByVal Value() As VnZarab)
            ' With a length change, the plain ReDim empties every slot. Each new item then differs
            ' from its slot and is copied in. Going from 3 items to 2, for example, resizes to 2
            ' empty slots and then copies both items, so ObrabCepnat runs up to three times.
            Dim i As Integer
            ' Nothing clears the items without calling ObrabCepnat.
            If Value Is Nothing Then
                bStavki = Nothing
                Exit Property
            End If
            Dim TmpU As Integer = UBound(Value)
            Dim TmpNiza(TmpU) As VnZarab
            Array.Copy(Value, TmpNiza, TmpU + 1)
            If bStavki Is Nothing OrElse TmpNiza.Length <> bStavki.Length Then
                ReDim bStavki(TmpU)
                ObrabCepnat(True)
            End If
            For i = 0 To TmpU
                If Not TmpNiza(i).Equals(bStavki(i)) Then
                    bStavki(i) = TmpNiza(i)
                    ObrabCepnat(True)
                End If
            Next i
        End Set
    End Property
    ''' <summary>
    ''' Unlike the item setter, the header setters only trim or store the value and never call
    ''' ObrabCepnat.
    ''' </summary>
    Public Property Celo_Osl() As String
        Get
            Return bCelo_Osl
        End Get
        Set(ByVal Value As String)
            bCelo_Osl = Value.Trim()
        End Set
    End Property
    Public Property Proc_Osl() As Decimal
        Get
            Return bProc_Osl
        End Get
        Set(ByVal Value As Decimal)
            bProc_Osl = Value
        End Set
    End Property
    Public Property Vred_Bod() As Decimal
        Get
            Return bVred_Bod
        End Get
        Set(ByVal Value As Decimal)
            bVred_Bod = Value
        End Set
    End Property
    Public Property Proc_Ostv() As Decimal
        Get
            Return bProc_Ostv
        End Get
        Set(ByVal Value As Decimal)
            bProc_Ostv = Value
        End Set
    End Property
    Public Property Br_Boda() As Decimal
        Get
            Return bBr_Boda
        End Get
        Set(ByVal Value As Decimal)
            bBr_Boda = Value
        End Set
    End Property
    Public Property Komentar() As String
        Get
            Return bKomentar
        End Get
        Set(ByVal Value As String)
            bKomentar = Value.Trim()
        End Set
    End Property
    Public Property Korekcija() As Decimal
        Get
            Return bKorekcija
        End Get
        Set(ByVal Value As Decimal)
            bKorekcija = Value
        End Set
    End Property
End Class
