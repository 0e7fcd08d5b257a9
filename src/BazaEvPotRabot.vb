' Holds one EvPotRabot record in private fields and moves it between the database and callers
' through hooks that override BazaOpstObj. Smesti fills the fields from a data reader. ParamNov,
' ParamIzm, ParamBrisi and ParamPodigni prepare a stored-procedure command for insert, update,
' delete and fetch. Insert and update share one parameter list built in ParamOpst. Each string
' setter trims its value and calls ObrabCepnat(True) only when the stored value changes.
' DrugoReset and DodatnoRaise both raise DodeliOdObj so handlers can read the current fields
' again.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Public Class BazaEvPotRabot
    Inherits BazaOpstObj

    ''' <summary>
    ''' Raised as the last step of DrugoReset and whenever the base class calls DodatnoRaise.
    ''' </summary>
    Public Event DodeliOdObj()

    ''' <summary>
    ''' The record key. VoRed rejects any value of zero or below, so the cleared value 0 from
    ''' KlucReset counts as no key.
    ''' </summary>
    Private bBroj_Ev As Integer
    Private bBroj_Rabot As Integer
    Private bRab_Iskustvo As Integer
    Private bOpis As String
    Private bSts_Pripravnik As String
    Private bStr_Sposob As String
    Private bPoseb_Zn As String
    Private bSif_Zanim As String
    Private bOpis_Zanim As String
    Private bStatus As String
    Private bSif_StsRabMesto As String
    Private bSif_Obraz As String
    Private bSif_StrSprema As String
    Private bSifra_Firma As String
    Private bSif_RabMesto As String
    Private bDatum As Date
    'privatni
    Private tIme_StrSprema As String, tIme_Obraz As String, tIme_StsRabMesto As String, tIme_RabMesto As String


    Public Overrides Function InternoIme() As String
        InternoIme = "EvPotRabot"
    End Function
    Protected Overrides Sub KlucReset()
        bBroj_Ev = 0
    End Sub
    ''' <summary>
    ''' The key arrives as a string and is converted to an integer by Konv.ObjVoInt.
    ''' </summary>
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bBroj_Ev = Konv.ObjVoInt(Sifra)
    End Sub
    ' reset i polinja so razlicni vrednosti od null
    Public Overrides Sub DrugoReset()
        ' Clears every field except the key, which KlucReset handles separately. The lookup names
        ' are cleared as well, and the event is raised last so handlers see only the reset values.
        bBroj_Rabot = 0
        bOpis = ""
        bSts_Pripravnik = ""
        bStr_Sposob = ""
        bPoseb_Zn = ""
        bSif_Zanim = ""
        bOpis_Zanim = ""
        bStatus = ""
        bSif_StsRabMesto = ""
        bSif_Obraz = ""
        bSif_StrSprema = ""
        ' The date is reset to today's date, not to an empty date, so a new record starts out
        ' dated today.
        bDatum = Date.Today
        bRab_Iskustvo = 0
        bSifra_Firma = ""
        bSif_RabMesto = ""
        PrazniTugiSifri()

        RaiseEvent DodeliOdObj()

    End Sub
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub
    ''' <summary>
    ''' These names are filled only by Smesti when ImeBridanoSifra is set. Clearing them keeps names
    ''' from a previous record from showing next to new codes.
    ''' </summary>
    Private Sub PrazniTugiSifri()
        tIme_StrSprema = "" : tIme_Obraz = "" : tIme_StsRabMesto = "" : tIme_RabMesto = ""
    End Sub
    ''' <summary>
    ''' Insert and update send the same parameters; only the procedure name differs between them.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajEvPotRabot"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniEvPotRabot"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Broj_Ev", bBroj_Ev))
            .Parameters.Add(New SqlParameter("@Datum", bDatum))
            .Parameters.Add(New SqlParameter("@Broj_Rabot", bBroj_Rabot))
            ' IIf returns Object and evaluates both branches, so the parameter type is inferred
            ' from either DBNull or the string.
            .Parameters.Add(New SqlParameter("@Opis", IIf(bOpis = "", DBNull.Value, bOpis)))
            .Parameters.Add(New SqlParameter("@Sts_Pripravnik", bSts_Pripravnik))
            .Parameters.Add(New SqlParameter("@Sif_StsRabMesto", IIf(bSif_StsRabMesto = "", DBNull.Value, bSif_StsRabMesto)))
            .Parameters.Add(New SqlParameter("@Sif_Obraz", IIf(bSif_Obraz = "", DBNull.Value, bSif_Obraz)))
            .Parameters.Add(New SqlParameter("@Sif_StrSprema", IIf(bSif_StrSprema = "", DBNull.Value, bSif_StrSprema)))
            .Parameters.Add(New SqlParameter("@Str_Sposob", IIf(bStr_Sposob = "", DBNull.Value, bStr_Sposob)))
            .Parameters.Add(New SqlParameter("@Poseb_Zn", IIf(bPoseb_Zn = "", DBNull.Value, bPoseb_Zn)))
            .Parameters.Add(New SqlParameter("@Status", IIf(bStatus = "", DBNull.Value, bStatus)))
            .Parameters.Add(New SqlParameter("@Sif_Zanim", IIf(bSif_Zanim = "", DBNull.Value, bSif_Zanim)))
            .Parameters.Add(New SqlParameter("@Opis_Zanim", IIf(bOpis_Zanim = "", DBNull.Value, bOpis_Zanim)))
            .Parameters.Add(New SqlParameter("@Rab_Iskustvo", bRab_Iskustvo))
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(bSifra_Firma = "", DBNull.Value, bSifra_Firma)))
            .Parameters.Add(New SqlParameter("@Sif_RabMesto", IIf(bSif_RabMesto = "", DBNull.Value, bSif_RabMesto)))
        End With
    End Sub
    ''' <summary>
    ''' Deletion goes through a generic procedure that takes the integer key and the table name
    ''' instead of a table-specific procedure.
    ''' </summary>
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiMatic"
            .Parameters.Add(New SqlParameter("@Sifra", bBroj_Ev))
            .Parameters.Add(New SqlParameter("@Tabela", "EvPotRabot"))
        End With
    End Sub
    ''' <summary>
    ''' Returns False and fills NasaGreska.Poraka when the object is unusable. An undefined state
    ''' fails at once with fixed text; apart from that, only the key is checked.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim GreskaPoraka As String
        Dim StrNevneseno As String = modPrv.resTek.GetString("nevneseno")
        Dim StrPole As String = modPrv.resTek.GetString("pole")
        Dim prazno As Boolean
        GreskaPoraka = ""
        prazno = False

        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        ' For example, bBroj_Ev = 0 sets the message to the resource strings for nevneseno, pole
        ' and m-imezadr joined in that order, and the method returns False.
        If bBroj_Ev <= 0 Then GreskaPoraka = modPrv.resTek.GetString("m-imezadr") : prazno = True

        If GreskaPoraka <> "" Or prazno Then
            NasaGreska.Poraka = StrNevneseno & StrPole & GreskaPoraka
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Reads one reader row into the fields. When DaliSifra is False the current key is kept and
    ''' only the other columns are loaded. An exception is shown in a message box and not rethrown,
    ''' so fields assigned before the failing column keep their new values and later ones keep their
    ''' old values.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try

            If DaliSifra Then bBroj_Ev = Konv.ObjVoInt(sqlRead("Broj_Ev"))
            bBroj_Rabot = Konv.ObjVoInt(sqlRead("Broj_Rabot"))
            bOpis = Konv.ObjVoStr(sqlRead("Opis"))
            bSts_Pripravnik = Konv.ObjVoStr(sqlRead("Sts_Pripravnik"))
            bStr_Sposob = Konv.ObjVoStr(sqlRead("Str_Sposob"))
            bPoseb_Zn = Konv.ObjVoStr(sqlRead("Poseb_Zn"))
            bSif_Zanim = Konv.ObjVoStr(sqlRead("Sif_Zanim"))
            bOpis_Zanim = Konv.ObjVoStr(sqlRead("Opis_Zanim"))
            bStatus = Konv.ObjVoStr(sqlRead("Status"))
            bSif_StsRabMesto = Konv.ObjVoStr(sqlRead("Sif_StsRabMesto"))
            bSif_Obraz = Konv.ObjVoStr(sqlRead("Sif_Obraz"))
            bSif_StrSprema = Konv.ObjVoStr(sqlRead("Sif_StrSprema"))

            bDatum = Konv.ObjVoDate(sqlRead("Datum"))
            bRab_Iskustvo = Konv.ObjVoInt(sqlRead("Rab_Iskustvo"))
            bSifra_Firma = Konv.ObjVoStr(sqlRead("Sifra_Firma"))
            bSif_RabMesto = Konv.ObjVoStr(sqlRead("Sif_RabMesto"))
            ' nivno smestuvanje
            If ImeBridanoSifra Then
                tIme_StrSprema = Konv.ObjVoStr(sqlRead("Ime_StrSprema"))
                tIme_Obraz = Konv.ObjVoStr(sqlRead("Ime_Obraz"))
                tIme_StsRabMesto = Konv.ObjVoStr(sqlRead("Ime_StsRabMesto"))
                tIme_RabMesto = Konv.ObjVoStr(sqlRead("Ime_RabMesto"))

            Else
                PrazniTugiSifri()
            End If

        Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' The key is sent as the string the caller passes, while ParamBrisi sends the integer field.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As System.Data.SqlClient.SqlCommand, ByRef pBrojEv As String)
        With MojCmd
            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sifra", pBrojEv))
            .Parameters.Add(New SqlParameter("@Tabela", "EvPotRabot"))
        End With
    End Sub
    ' propertya
    Public ReadOnly Property Broj_Ev() As Integer
        Get
            ' There is no setter; the key changes only through KlucReset, SmestiKluc and Smesti.
            Broj_Ev = bBroj_Ev
        End Get
    End Property
    Public Property Broj_Rabot() As Integer
        Get
            Broj_Rabot = bBroj_Rabot
        End Get
        Set(ByVal Value As Integer)
            ' Integer fields are compared directly with no trimming, so assigning the same number
            ' does not call ObrabCepnat.
            If Value <> bBroj_Rabot Then bBroj_Rabot = Value : ObrabCepnat(True)
        End Set
    End Property
    Public Property Opis() As String
        Get
            Opis = bOpis
        End Get
        Set(ByVal Value As String)
            Dim tmpv As String
            ' Trimming happens before the comparison. If the field holds "a", assigning " a "
            ' changes nothing and does not call ObrabCepnat. A value of only spaces becomes "",
            ' which ParamOpst later sends as NULL.
            tmpv = Trim(Value)
            If tmpv <> bOpis Then bOpis = tmpv : ObrabCepnat(True)
        End Set
    End Property
    Public Property Sts_Pripravnik() As String
        Get
            Sts_Pripravnik = bSts_Pripravnik
        End Get
        Set(ByVal Value As String)
            Dim tmpv As String
            tmpv = Trim(Value)
            If tmpv <> bSts_Pripravnik Then bSts_Pripravnik = tmpv : ObrabCepnat(True)
        End Set
    End Property
    Public Property Sif_StsRabMesto() As String
        Get
            Sif_StsRabMesto = bSif_StsRabMesto
        End Get
        Set(ByVal Value As String)
            Dim tmpv As String
            tmpv = Trim(Value)
            If tmpv <> bSif_StsRabMesto Then bSif_StsRabMesto = tmpv : ObrabCepnat(True)
        End Set
    End Property
    Public Property Sif_Obraz() As String
        Get
            Sif_Obraz = bSif_Obraz
        End Get
        Set(ByVal Value As String)
            Dim tmpv As String
            tmpv = Trim(Value)
            If tmpv <> bSif_Obraz Then bSif_Obraz = tmpv : ObrabCepnat(True)
        End Set
    End Property
    Public Property Sif_StrSprema() As String
        Get
            Sif_StrSprema = bSif_StrSprema
        End Get
        Set(ByVal Value As String)
            Dim tmpv As String
            tmpv = Trim(Value)
            If tmpv <> bSif_StrSprema Then bSif_StrSprema = tmpv : ObrabCepnat(True)
        End Set
    End Property
    Public Property Str_Sposob() As String
        Get
            Str_Sposob = bStr_Sposob
        End Get
        Set(ByVal Value As String)
            Dim tmpv As String
            tmpv = Trim(Value)
            If tmpv <> bStr_Sposob Then bStr_Sposob = tmpv : ObrabCepnat(True)
        End Set
    End Property
    Public Property Poseb_Zn() As String
        Get
            Poseb_Zn = bPoseb_Zn
        End Get
        Set(ByVal Value As String)
            Dim tmpv As String
            tmpv = Trim(Value)
            If tmpv <> bPoseb_Zn Then bPoseb_Zn = tmpv : ObrabCepnat(True)
        End Set
    End Property
    Public Property Sif_Zanim() As String
        Get
            Sif_Zanim = bSif_Zanim
        End Get
        Set(ByVal Value As String)
            Dim tmpv As String
            tmpv = Trim(Value)
            If tmpv <> bSif_Zanim Then bSif_Zanim = tmpv : ObrabCepnat(True)
        End Set
    End Property
    Public Property Opis_Zanim() As String
        Get
            Opis_Zanim = bOpis_Zanim
        End Get
        Set(ByVal Value As String)
            Dim tmpv As String
            tmpv = Trim(Value)
            If tmpv <> bOpis_Zanim Then bOpis_Zanim = tmpv : ObrabCepnat(True)
        End Set
    End Property
    Public Property Status() As String
        Get
            Status = bStatus
        End Get
        Set(ByVal Value As String)
            Dim tmpv As String
            tmpv = Trim(Value)
            If tmpv <> bStatus Then bStatus = tmpv : ObrabCepnat(True)
        End Set
    End Property

    Public Property Rab_Iskustvo() As Integer
        Get
            Rab_Iskustvo = bRab_Iskustvo
        End Get
        Set(ByVal Value As Integer)
            ' Same pattern as Broj_Rabot: ObrabCepnat(True) runs only when the number actually
            ' differs.
            If Value <> bRab_Iskustvo Then bRab_Iskustvo = Value : ObrabCepnat(True)
        End Set
    End Property
    Public Property Datum() As Date
        Get
            Datum = bDatum
        End Get
        Set(ByVal Value As Date)
            ' The date is stored as given; no comparison is made and ObrabCepnat is not called.
            bDatum = Value
        End Set
    End Property
    Public ReadOnly Property ImeStrSprema() As String
        Get
            ' The lookup names have no setters. They are filled only by Smesti and cleared by
            ' DrugoReset or by a read without names.
            ImeStrSprema = tIme_StrSprema
        End Get
    End Property
    Public ReadOnly Property ImeObraz() As String
        Get
            ImeObraz = tIme_Obraz
        End Get
    End Property
    Public ReadOnly Property ImeRabMesto() As String
        Get
            ImeRabMesto = tIme_RabMesto
        End Get
    End Property
    Public ReadOnly Property ImeStsRabMesto() As String
        Get
            ImeStsRabMesto = tIme_StsRabMesto
        End Get
    End Property
    Public Property Sifra_Firma() As String
        Get
            Sifra_Firma = bSifra_Firma
        End Get
        Set(ByVal Value As String)
            Dim tmpv As String
            tmpv = Trim(Value)
            ' An empty or whitespace-only value is sent as NULL for @Sifra_Firma by ParamOpst.
            If tmpv <> bSifra_Firma Then bSifra_Firma = tmpv : ObrabCepnat(True)
        End Set
    End Property
    Public Property Sif_RabMesto() As String
        Get
            Sif_RabMesto = bSif_RabMesto
        End Get
        Set(ByVal Value As String)
            Dim tmpv As String
            tmpv = Trim(Value)
            ' An empty or whitespace-only value is sent as NULL for @Sif_RabMesto by ParamOpst.
            If tmpv <> bSif_RabMesto Then bSif_RabMesto = tmpv : ObrabCepnat(True)
        End Set
    End Property

End Class
