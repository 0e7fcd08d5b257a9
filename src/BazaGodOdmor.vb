' Loads, validates and saves one header row keyed by bSif_Rabot and bGodina, plus a list of
' GodOdmorStavki items stored as child rows linked by the header ID. The overrides of BazaOpstObj
' hooks supply stored-procedure names and parameters for each operation. Smesti fills the header
' fields, and PodigniDodatno reads the child rows into bGodOdmorStavki. On insert, the new header
' ID comes back through an output parameter into bId, which every child-row command sends; on
' update, all child rows are deleted and the whole array is inserted again. Once both key parts
' are filled, setting either key property reloads the object, and DodeliOdObj is raised after
' resets and loads.
Option Explicit On

Public Class BazaGodOdmor
    Inherits BazaOpstObj


    Private bId As Integer
    Private bSif_Rabot As String
    Private bGodina As String
    Private bSleduva As Integer
    ''' <summary>
    ''' Child rows held in memory. The field is Nothing until DrugoReset or a load runs, or when
    ''' GodOdmorSta is set to Nothing. Otherwise it is an array that may be empty. The ID member is
    ''' not filled from the reader and not sent on save.
    ''' </summary>
    Private bGodOdmorStavki() As GodOdmorStavki

    ''' <summary>
    ''' Key values stored by the public Podigni overload and sent only when a load is requested with
    ''' SebePodigni False. They are kept apart from bSif_Rabot and bGodina, which ParamKluc sends
    ''' for self-loads.
    ''' </summary>
    Private pSif_Rabot As String
    Private pGodina As String

    Public Event DodeliOdObj()

    Public Structure GodOdmorStavki
        Dim ID As Integer
        Dim DatumOd As Date
        Dim DatumDo As Date
        Dim Iskoristeno As Integer
        Dim DelOdOdmor As Integer
        Dim Zabeleska As String
    End Structure


    Public Overrides Function InternoIme() As String
        Return "GodOdmor"
    End Function


    Protected Overrides Sub KlucReset()
        bSif_Rabot = ""
        bGodina = ""
    End Sub


    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_Rabot = Sifra
    End Sub


    Public Overrides Sub DrugoReset()
        bId = 0
        bSleduva = 0
        ' ReDim to -1 gives an empty array, not Nothing, so UBound returns -1 and the insert loop
        ' in CistoDodatnoNov runs zero times.
        ReDim bGodOdmorStavki(-1)

        RaiseEvent DodeliOdObj()
    End Sub


    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub


    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniGodOdmor"
            .Parameters.Clear()
            ' True sends the current key fields, as used by the self-reload from the property
            ' setters. False sends pSif_Rabot and pGodina, stored by the public Podigni overload.
            If SebePodigni Then ParamKluc(MojCmd) Else ParamKluc_OdParam(MojCmd)
        End With
    End Sub


    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajGodOdmor"
            ' True adds the output @ID parameter that SmestiID reads after the insert; updates
            ' pass False because bId is already known.
            ParamOpst(MojCmd, True)
        End With
    End Sub


    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniGodOdmor"
            ParamOpst(MojCmd, False)
        End With
    End Sub


    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiGodOdmor"
            .Parameters.Clear()
            ' The header is deleted by bId alone; its child rows are removed separately through
            ' DodatnoBrisi and DodBrs.
            ParamKlucID(MojCmd)
        End With
    End Sub


    Protected Overrides Function DodatnoNov(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Return DodatnoNovIzm(MojCmd)
    End Function

    ''' <summary>
    ''' Update replaces the child rows wholesale: every stored row for bId is deleted, then the
    ''' current array is inserted. If the delete fails, nothing is inserted and False is returned.
    ''' For example, three stored items edited down to two leave exactly two rows.
    ''' </summary>
    Protected Overrides Function DodatnoIzm(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        If DodBrs(MojCmd) Then
            If Not DodatnoNovIzm(MojCmd) Then Return False
        Else
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Runs pl_BrisiGodOdmorS for bId and treats a procedure return value of 0 as success. Any
    ''' other value yields False, and so does any exception, which is shown in a message box and
    ''' swallowed.
    ''' </summary>
    Protected Function DodBrs(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Dim Greska As Integer
        Dim ret As Boolean = False
        Try
            With MojCmd
                .CommandText = "pl_BrisiGodOdmorS"
                .Parameters.Clear()
                ParamKlucID(MojCmd)
                .Parameters.Add(New SqlClient.SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                .ExecuteNonQuery()

                Greska = Convert.ToInt32(.Parameters("@Greska").Value)
                If Greska = 0 Then ret = True Else ret = False
            End With
        Catch ex As Exception
            MsgBox("DodBrs: " & ex.Message)
            ret = False
        End Try
        Return ret
    End Function


    Protected Function DodatnoNovIzm(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Return CistoDodatnoNov(MojCmd)
    End Function


    Protected Overrides Function DodatnoBrisi(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        If Not DodBrs(MojCmd) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Inserts each array element as its own pl_ZacuvajGodOdmorS call on the same command, clearing
    ''' the parameters per row so names are not added twice. There is no Try here, so a failing row
    ''' throws to the caller after the earlier rows are already written; otherwise the result is
    ''' always True.
    ''' </summary>
    Private Function CistoDodatnoNov(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        Dim i As Integer

        ' Nothing means there is no child list at all, and it counts as success.
        If bGodOdmorStavki Is Nothing Then Return True

        With MojCmd

            For i = 0 To UBound(bGodOdmorStavki)
                .Parameters.Clear()
                .CommandText = "pl_ZacuvajGodOdmorS"
                ParamKlucID(MojCmd)
                .Parameters.Add(New SqlClient.SqlParameter("@DatumOd", bGodOdmorStavki(i).DatumOd))
                .Parameters.Add(New SqlClient.SqlParameter("@DatumDo", bGodOdmorStavki(i).DatumDo))
                .Parameters.Add(New SqlClient.SqlParameter("@Iskoristeno", bGodOdmorStavki(i).Iskoristeno))
                .Parameters.Add(New SqlClient.SqlParameter("@DelOdOdmor", bGodOdmorStavki(i).DelOdOdmor))
                ' An empty Zabeleska is sent as NULL rather than as an empty string.
                .Parameters.Add(New SqlClient.SqlParameter("@Zabeleska", IIf(bGodOdmorStavki(i).Zabeleska = "", DBNull.Value, bGodOdmorStavki(i).Zabeleska)))
                .ExecuteNonQuery()
            Next i
        End With
        Return True
    End Function


    Private Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand, ByVal DaliId As Boolean)
        With MojCmd
            .Parameters.Clear()
            ParamKluc(MojCmd)

            .Parameters.Add(New SqlClient.SqlParameter("@Sleduva", bSleduva))
            If DaliId Then
                .Parameters.Add(New SqlClient.SqlParameter("@ID", SqlDbType.Int))
                .Parameters("@ID").Direction = ParameterDirection.Output
            End If

        End With
    End Sub


    Protected Overrides Sub SmestiID(ByVal NovCmd As SqlClient.SqlCommand, ByVal ParalDok As Boolean)
        bId = Convert.ToInt32(NovCmd.Parameters("@ID").Value)
    End Sub


    Private Sub ParamKlucID(ByVal MojCmd As SqlClient.SqlCommand)
        MojCmd.Parameters.Add(New SqlClient.SqlParameter("@ID", bId))
    End Sub

    Private Sub ParamKluc(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", bSif_Rabot))
            .Parameters.Add(New SqlClient.SqlParameter("@Godina", bGodina))
        End With
    End Sub

    Private Sub ParamKluc_OdParam(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", pSif_Rabot))
            .Parameters.Add(New SqlClient.SqlParameter("@Godina", pGodina))
        End With
    End Sub



    ''' <summary>
    ''' Returns "Nedefiniran" for an undefined object; otherwise it checks only that bSif_Rabot is
    ''' filled. The message joins the resource strings nevneseno, pole and m-sifrab.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim ret As Boolean = False
        Dim txtNeVnes As String = modPrv.resTek.GetStrRob("nevneseno")
        Dim txtPole As String = modPrv.resTek.GetStrRob("pole")
        Dim txtLista As String = ""

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        If bSif_Rabot = "" Then
            txtLista = modPrv.resTek.GetStrRob("m-sifrab")
            ret = True
        End If

        If txtLista <> "" Or ret Then
            NasaGreska.Poraka = txtNeVnes & txtPole & txtLista
            Return False
        End If

        Return True

    End Function


    ''' <summary>
    ''' With DaliSifra True the key is also taken from columns Sifra_Rab and Godina, while ID and
    ''' Sleduva are always read. An exception is shown in a message box and swallowed, so fields
    ''' assigned before the failing column keep their new values.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Dim i As Integer = -1

        Try

            If DaliSifra Then
                bSif_Rabot = Konv.ObjVoStr(sqlRead("Sifra_Rab"))
                bGodina = Konv.ObjVoStr(sqlRead("Godina"))
            End If
            bId = Convert.ToInt32(sqlRead("ID"))
            bSleduva = Konv.ObjVoInt(sqlRead("Sleduva"))

        Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException().ToString())
        End Try

    End Sub

    ''' <summary>
    ''' Loads the child rows for the current bId with pl_PodigniGodOdmorS. Errors are only reported
    ''' by message box; nothing is returned or rethrown.
    ''' </summary>
    Protected Overrides Sub PodigniDodatno(ByVal cnTek As SqlClient.SqlConnection)
        Dim sqlCmd As New SqlClient.SqlCommand
        Dim sqlRead As SqlClient.SqlDataReader = Nothing
        Dim Uspeh As Boolean
        Dim Greska As Integer

        Try

            With sqlCmd
                .Connection = cnTek
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_PodigniGodOdmorS"
                .Parameters.Clear()
                ParamKlucID(sqlCmd)
                .Parameters.Add(New SqlClient.SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
            End With

            sqlRead = sqlCmd.ExecuteReader(CommandBehavior.Default)

            DodeliStavkiOdReader(sqlRead)

            ' The reader must be closed before the return value is read, because SqlClient fills
            ' ReturnValue parameters only after the result set is closed.
            sqlRead.Close()

            Greska = Convert.ToInt32(sqlCmd.Parameters("@Greska").Value)
            ' A nonzero return value is reported, but the rows already copied into bGodOdmorStavki
            ' stay in place.
            If Greska <> 0 Then
                MsgBox("Greska - Stavki")
                Exit Sub
            End If

        Catch ex As Exception
            Uspeh = False
            MessageBox.Show(ex.GetBaseException().ToString & " " & ex.Message)
            ' Closes a reader left open by the failure, so the connection can run further
            ' commands.
            If Not sqlRead Is Nothing Then
                If Not sqlRead.IsClosed Then sqlRead.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the array from scratch, growing it by one element per row with ReDim Preserve; zero
    ''' rows leave an empty array, not Nothing.
    ''' </summary>
    Private Sub DodeliStavkiOdReader(ByVal sqlRead As SqlClient.SqlDataReader)
        Dim i As Integer = -1

        ReDim bGodOdmorStavki(-1)

        While sqlRead.Read()
            i += 1

            ReDim Preserve bGodOdmorStavki(i)
            With bGodOdmorStavki(i)
                .DatumOd = Konv.ObjVoDate(sqlRead("DatumOd"))
                .DatumDo = Konv.ObjVoDate(sqlRead("DatumDo"))
                .Iskoristeno = Konv.ObjVoInt(sqlRead("Iskoristeno"))
                .DelOdOdmor = Konv.ObjVoInt(sqlRead("DelOdOdmor"))
                .Zabeleska = Konv.ObjVoStr(sqlRead("Zabeleska"))

            End With

        End While

    End Sub

    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        ' Both parts of the key must be non-empty before a self-reload is attempted.
        If bSif_Rabot = "" Or bGodina = "" Then Return False Else Return True
    End Function

    ''' <summary>
    ''' Loads by an explicit key. The values go to pSif_Rabot and pGodina, and the base load is
    ''' called with False so that ParamPodigni sends them. DodeliOdObj is raised whatever the
    ''' result.
    ''' </summary>
    Public Overloads Function Podigni(ByRef Sif_Rabot As String, ByRef Godina As String, ByVal OpcPostoi As PodigniOpcii, ByRef NasaGreska As Greski) As Boolean
        pSif_Rabot = Sif_Rabot
        pGodina = Godina

        Podigni = MyBase.Podigni(False, OpcPostoi, NasaGreska)

        RaiseEvent DodeliOdObj()
    End Function

    ''' <summary>
    ''' Reloads by the current key fields with PostoiNepostoi. The error details from the base call
    ''' are discarded, and the setters also ignore the Boolean.
    ''' </summary>
    Private Function SebePodigni() As Boolean
        Dim NasaGreska As Greski

        SebePodigni = MyBase.Podigni(True, PodigniOpcii.PostoiNepostoi, NasaGreska)

        RaiseEvent DodeliOdObj()
    End Function


    Public Property Sif_Rabot() As String
        Get
            Return bSif_Rabot
        End Get
        Set(ByVal Value As String)
            ' Calling .Trim makes a Nothing value throw. Setting Sif_Rabot while Godina is empty
            ' loads nothing, and setting Godina afterwards triggers the load; from then on, each
            ' change to either part reloads.
            bSif_Rabot = Value.Trim
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property


    Public Property Godina() As String
        Get
            Return bGodina
        End Get
        Set(ByVal Value As String)
            bGodina = Value.Trim
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property

    Public Property Sleduva() As Integer
        Get
            Return bSleduva
        End Get
        Set(ByVal Value As Integer)
            bSleduva = Value
        End Set
    End Property


    Public Property GodOdmorSta() As GodOdmorStavki()
        Get
            ' Returns the field itself. Arrays are reference types, so edits to the returned
            ' elements change this object without passing through the setter's change checks.
            GodOdmorSta = bGodOdmorStavki
        End Get
        Set(ByVal Value As GodOdmorStavki())
            Dim i As Integer
            Dim Ub As Integer
            Dim TSta() As GodOdmorStavki

            ' Clearing to Nothing does not call ObrabCepnat.
            If Value Is Nothing Then
                bGodOdmorStavki = Nothing
                Exit Property
            End If

            Ub = UBound(Value)

            ReDim TSta(Ub)
            ' The setter works on a copy, so the caller's array object is never stored in the
            ' field.
            Array.Copy(Value, TSta, Ub + 1)
            ' A first assignment or a length change reallocates the field, and ReDim without
            ' Preserve resets every element to its default. For example, three stored items
            ' replaced by two non-default items give one ObrabCepnat call for the resize plus one
            ' for each item.
            If bGodOdmorStavki Is Nothing OrElse TSta.Length <> bGodOdmorStavki.Length Then
                If bGodOdmorStavki IsNot Nothing Then ObrabCepnat(True)
                ReDim bGodOdmorStavki(Ub)
            End If

            For i = 0 To Ub
                ' Structure Equals compares all members, so only the items whose values differ are
                ' copied and reported through ObrabCepnat(True).
                If Not TSta(i).Equals(bGodOdmorStavki(i)) Then
                    bGodOdmorStavki(i) = TSta(i)
                    ObrabCepnat(True)
                End If
            Next i
        End Set
    End Property


End Class
