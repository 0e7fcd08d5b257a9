' Keeps a list of Staz rows for one Sifra_Rab code and moves it between memory and SQL Server
' stored procedures through the BazaOpstObj overrides for loading, saving and deleting. Setting
' Sifra_Rab to a nonempty code loads the object at once, and PodigniDodatno fills bStavki from
' pl_PodigniStaz. Saving deletes first and then inserts: DodatnoNov and DodatnoIzm both remove
' every row stored under bSifra_Rab and write bStavki back one row at a time. Edits made through
' StavkiStaz call ObrabCepnat(True), and resets raise DodeliOdObj.
Option Strict Off
Option Explicit On 

Public Class BazaStaz
    Inherits BazaOpstObj

    Private bSifra_Rab As String
    Private bDatumOd As String
    Private bDatumDo As String
    ''' <summary>
    ''' Rows loaded for bSifra_Rab. After a load its length equals the row count, and it can be an
    ''' empty array (after DrugoReset or a load with no rows) or Nothing (after StavkiStaz is set to
    ''' Nothing).
    ''' </summary>
    Private bStavki() As Staz

    ''' <summary>
    ''' Code used only by the Podigni overload that takes a code, read through ParamKluc_OdParam
    ''' when the object is not loading itself.
    ''' </summary>
    Private pSifra_Rab As String

    Public Event DodeliOdObj()

    Public Overrides Function InternoIme() As String
        Return ("Staz")
    End Function
    Protected Overrides Sub KlucReset()
        bSifra_Rab = ""
    End Sub
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSifra_Rab = Sifra
    End Sub
    Public Overrides Sub DrugoReset()
        bDatumOd = ""
        bDatumDo = ""
        ' ReDim to -1 leaves an empty array rather than Nothing, so UBound gives -1 and the save
        ' loop writes nothing.
        ReDim bStavki(-1)
        RaiseEvent DodeliOdObj()
    End Sub
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub
    Public Sub ForsCepnat()
        Me.ObrabCepnat(True)
    End Sub

    ''' <summary>
    ''' The header command gets only a procedure name and no parameters. The rows themselves are
    ''' written by DodatnoNov.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajNisto"
            Me.ParamOpst(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajNisto"
            Me.ParamOpst(MojCmd)
        End With
    End Sub
    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
        End With
    End Sub
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiStaz"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Rab", bSifra_Rab))

        End With
    End Sub

    ''' <summary>
    ''' Rejects only the Nedefiniran state. NaslovGreska is never filled here, so every other state
    ''' returns True.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim NaslovGreska As String
        Dim Pole As String
        Dim Poraka As String

        Poraka = modPrv.resTek.GetStrRob("nevneseno")                    '"Ne e vneseno"
        Pole = modPrv.resTek.GetStrRob("pole")                           '"podatok"

        NaslovGreska = ""

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        If NaslovGreska <> "" Then
            NasaGreska.Poraka = Poraka & Pole & NaslovGreska
            Return False
        End If

        Return True

    End Function
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Dim MaxStav As Integer = -1

        Try
            If DaliSifra Then bSifra_Rab = CStr(sqlRead("Sifra_Rab"))

        Catch e As Exception
            MsgBox(e.Message & (e.Source & e.GetBaseException.ToString))
        End Try
    End Sub

    ''' <summary>
    ''' Array growth starts at 21 slots and adds 100 each time they run out. For 25 rows, index 21
    ''' exceeds 20, so capacity becomes 120, and the final ReDim trims it to 25 elements (0 to 24).
    ''' </summary>
    Protected Overrides Sub PodigniDodatno(ByVal cnTek As SqlClient.SqlConnection)
        Dim MaxStav As Integer, CapStav As Integer
        Dim MojCmd As New SqlClient.SqlCommand
        Dim sqlRead As SqlClient.SqlDataReader

        MaxStav = -1                'Punenje
        CapStav = 20                'Na pocetok
        ReDim bStavki(CapStav)

        With MojCmd


            .Connection = cnTek
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_PodigniStaz"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Rab", bSifra_Rab))
        End With
        ' The reader opens before the Try, so the Finally only runs once a reader exists. It
        ' closes the reader even if a column conversion throws.
        sqlRead = MojCmd.ExecuteReader

        Try
        While sqlRead.Read

            MaxStav += 1
            If MaxStav > CapStav Then
                CapStav += 100
                ReDim Preserve bStavki(CapStav)
            End If

            With bStavki(MaxStav)

                .Sifra_Rab = CInt(sqlRead("Sifra_Rab"))
                .DatumOd = CDate(sqlRead("DatumOd"))
                .DatumDo = Konv.ObjVoDate(sqlRead("DatumDo"))
                .Nova = CStr(sqlRead("Nova"))
                .Zabeleska = CStr(sqlRead("Zabeleska"))
                .Staz_DrFirma = CStr(sqlRead("Staz_DrFirma"))
                .Pricina_Zamin = CStr(sqlRead("Pricina_zamin"))
            End With
        End While

        Finally
            sqlRead.Close()
        End Try
        ' Trims to the real count. With no rows MaxStav stays -1, which gives an empty array.
        ReDim Preserve bStavki(MaxStav)
    End Sub
    '-----

    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
        'Nema duplo, samo indikacija za SebePodigni
        With MojCmd
            .CommandText = "pl_PodigniStaz"
            .Parameters.Clear()

            ' SebePodigni True loads by the key already held. False uses pSifra_Rab, which the
            ' Podigni overload sets just before it loads.
            If SebePodigni = True Then
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Rab", bSifra_Rab))
            Else
                ParamKluc_OdParam(MojCmd)
            End If
        End With
    End Sub


    ''' <summary>
    ''' Saves rows by removing every existing row for bSifra_Rab first. Rows therefore never
    ''' duplicate, but each row is written with its own Sifra_Rab, not with bSifra_Rab.
    ''' </summary>
    Protected Overrides Function DodatnoNov(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Dim IndexStav As Integer

        Me.DodatnoBrisi(MojCmd)
        ' Sentinel date that stands for an empty end date.
        Dim DlabokoMinati As DateTime = Convert.ToDateTime("1900-01-01")
        'Izbrisi ja se se sto ima
        With MojCmd

            'Smesti gi site stavki
            If Not bStavki Is Nothing Then
            ' Each pass clears the parameters and runs one pl_ZacuvajStaz call. An empty array
            ' (UBound -1) skips the loop.
            For IndexStav = 0 To UBound(bStavki)

                .CommandText = "pl_ZacuvajStaz"
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Rab", bStavki(IndexStav).Sifra_Rab))
                .Parameters.Add(New SqlClient.SqlParameter("@DatumOd", bStavki(IndexStav).DatumOd))
                ' A row whose DatumDo equals 1900-01-01 is saved with @DatumDo as DBNull. Any
                ' other date is passed unchanged.
                .Parameters.Add(New SqlClient.SqlParameter("@DatumDo", IIf(bStavki(IndexStav).DatumDo = DlabokoMinati, DBNull.Value, bStavki(IndexStav).DatumDo)))
                .Parameters.Add(New SqlClient.SqlParameter("@Nova", bStavki(IndexStav).Nova))
                .Parameters.Add(New SqlClient.SqlParameter("@Zabeleska", bStavki(IndexStav).Zabeleska))
                .Parameters.Add(New SqlClient.SqlParameter("@Staz_DrFirma", bStavki(IndexStav).Staz_DrFirma))
                .Parameters.Add(New SqlClient.SqlParameter("@Pricina_Zamin", bStavki(IndexStav).Pricina_Zamin))

                .ExecuteNonQuery()
            Next
            End If
        End With
        Return True

    End Function
    Protected Overrides Function DodatnoIzm(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        ' Editing reuses the full delete-and-reinsert of DodatnoNov and ignores its result.
        Me.DodatnoNov(MojCmd)
        Return True

    End Function
    ''' <summary>
    ''' Runs pl_BrisiStaz at once on the given command, unlike ParamBrisi, which only prepares it.
    ''' </summary>
    Protected Overrides Function DodatnoBrisi(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        With MojCmd
            .CommandText = "pl_BrisiStaz"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Rab", bSifra_Rab))
            .ExecuteNonQuery()
        End With
        Return True
    End Function
    '--Ova ovde ni dava parametri SHTO ni trebaat za kluc
    Private Sub ParamKluc(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Rab", bSifra_Rab))
        End With

    End Sub

    Private Sub ParamKluc_OdParam(ByVal MojCmd As SqlClient.SqlCommand)
        'Ova vele treba posebna sifra

        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Rab", pSifra_Rab))
        End With

    End Sub
    ''' <summary>
    ''' Checks only that bSifra_Rab is not empty. GledajBroj does not change the outcome.
    ''' </summary>
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean

        If bSifra_Rab = "" Then Return False
        Return True
    End Function 'KompletenKluc

    ''' <summary>
    ''' Stores the code in pSifra_Rab before delegating, because the non-self load reads its key
    ''' parameter from that field.
    ''' </summary>
    Public Overloads Function Podigni(ByRef Sifra_Rab As String, ByVal OpcPostoi As PodigniOpcii, ByRef NasaGreska As Greski) As Boolean
        Me.pSifra_Rab = Sifra_Rab
        Podigni = Podigni(False, OpcPostoi, NasaGreska)
    End Function 'Podigni   


    ''' <summary>
    ''' The error details from this load are dropped, so a failed load only shows in the Boolean
    ''' result.
    ''' </summary>
    Private Function SebePodigni() As Boolean
        Dim NasaGreska As Greski
        SebePodigni = Podigni(True, PodigniOpcii.PostoiNepostoi, NasaGreska)
    End Function 'SebePodigni 

    Public Property Sifra_Rab() As String
        Get
            Sifra_Rab = bSifra_Rab
        End Get
        Set(ByVal Value As String)
            ' The code is trimmed before storing. Any nonempty result triggers a full load with
            ' PostoiNepostoi, so " 12 " is stored as "12" and loaded.
            bSifra_Rab = Value.Trim
            If Me.KompletenKluc(True) Then Me.SebePodigni()
        End Set
    End Property
    '---Bitno zosto definira stav. za lista
    Public Property StavkiStaz() As Staz()
        Get
            ' Hands out the array itself. Changes made to its elements by a caller bypass the
            ' setter and never reach ObrabCepnat.
            StavkiStaz = bStavki
        End Get
        Set(ByVal Value As Staz())
            Dim i As Integer
            Dim MaxStav As Integer

            If Value Is Nothing Then  'Ne==Null
                bStavki = Nothing
                Return
            End If

            MaxStav = UBound(Value)
            ' Works on a copy of Value, so a later change to the caller's array cannot reach
            ' bStavki between comparisons.
            Dim pStavki(MaxStav) As Staz                        'Kopija
            Array.Copy(Value, pStavki, MaxStav + 1)

            ' A size change clears bStavki, so each new element is compared against a default
            ' value. A size change of existing rows, including to an empty array, calls ObrabCepnat.
            If (bStavki Is Nothing) OrElse (pStavki.Length <> bStavki.Length) Then
                If Not bStavki Is Nothing Then Me.ObrabCepnat(True)
                ReDim bStavki(MaxStav)
            End If

            For i = 0 To MaxStav
                ' Only elements that differ are replaced and mark the object changed. Setting the
                ' same three rows again changes nothing.
                If Not pStavki(i).Equals(bStavki(i)) Then
                    bStavki(i) = pStavki(i)
                    Me.ObrabCepnat(True)
                End If
            Next

        End Set
    End Property
End Class 'BazaStaz
