''' <summary>
''' Two classes keep a record of an employee deduction in memory and move it to and from SQL Server
''' through stored procedures, with BazaVnZadr3 as a variant that uses a three-part key and
''' different procedure names. The base class BazaOpstObj drives the work and calls back into the
''' overrides: ParamPodigni, ParamNov, ParamIzm and ParamBrisi choose a procedure and fill its
''' parameters, Smesti copies a reader row into the fields, and VoRed and KompletenKluc check the
''' key. Every public setter trims its input. Each key setter starts a reload through SebePodigni
''' once KompletenKluc passes, so setting a key field can replace the values of other fields. Both
''' classes raise DodeliOdObj after resets, after loads and when the base calls DodatnoRaise, so
''' that listeners can refresh from the properties.
''' </summary>
Public Class BazaVnZadr : Inherits BazaOpstObj
    Public Event DodeliOdObj()
    ''' <summary>
    ''' Fields that back the public properties. In this class the firm code, employee code,
    ''' deduction code and start month together select the row sent to the procedures.
    ''' </summary>
    Private bSifra_Firma As String, bSif_Rabot As String, bSif_Zadr As String, bPoc_Mesec As String
    Private bDogovor_Br As String, bSif_Primatel As String, bKr_Mesec As String, bNacinObr As String
    Private bVk_Iznos As Decimal, bMes_Rata As Decimal, bPrva_Rata As Decimal
    Public Overrides Function InternoIme() As String
        Return "VnZadr"
    End Function
    ''' <summary>
    ''' Clears only the firm and employee codes. The deduction code and start month keep their
    ''' values.
    ''' </summary>
    Protected Overrides Sub KlucReset()
        bSifra_Firma = "" : bSif_Rabot = ""
    End Sub
    ''' <summary>
    ''' The single code passed in by the base class is taken as the employee code. The other key
    ''' parts stay as they are.
    ''' </summary>
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_Rabot = Sifra
    End Sub
    ''' <summary>
    ''' Decimal fields set to Nothing become 0. Sif_Primatel, Kr_Mesec and the key fields are left
    ''' unchanged, and listeners are notified afterward.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        bDogovor_Br = "" : bVk_Iznos = Nothing : bMes_Rata = Nothing : bPrva_Rata = Nothing : bNacinObr = ""
        RaiseEvent DodeliOdObj()
    End Sub
    ''' <summary>
    ''' When the flag is True the object's own key is sent through ParamOpst. When it is False the
    ''' values staged by the public Podigni overload in the p-fields are sent instead. Parameters
    ''' are cleared first because ParamKluc_OdParam only appends.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniVnZadr" : .Parameters.Clear()
            If SebePodigni Then ParamOpst(MojCmd) Else ParamKluc_OdParam(MojCmd)
        End With
    End Sub
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub
    ''' <summary>
    ''' ParamOpst clears the parameters before adding the key, and ParamDod then appends the data
    ''' fields, so the insert gets the key and the data together.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajVnZadr" : .Parameters.Clear()
            ParamOpst(MojCmd) : ParamDod(MojCmd)
        End With
    End Sub
    ''' <summary>
    ''' No Clear is needed on this line, because ParamOpst starts with Parameters.Clear and so drops
    ''' any parameters left from an earlier command.
    ''' </summary>
    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniVnZadr"
            ParamOpst(MojCmd) : ParamDod(MojCmd)
        End With
    End Sub
    ''' <summary>
    ''' The delete sends only the key. ParamKluc appends without clearing, so the Clear on this line
    ''' is what keeps leftover parameters off the command.
    ''' </summary>
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiVnZadr" : .Parameters.Clear()
            ParamKluc(MojCmd)
        End With
    End Sub
    ''' <summary>
    ''' Calls the base ObrabCepnat with True.
    ''' </summary>
    Public Sub ForsCepnat()
        ObrabCepnat(True)
    End Sub
    ''' <summary>
    ''' Clears the parameters and then adds the four key values. Callers that append further
    ''' parameters must call this first.
    ''' </summary>
    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", bSifra_Firma))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", bSif_Rabot))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Zadr", bSif_Zadr))
            .Parameters.Add(New SqlClient.SqlParameter("@Poc_Mesec", bPoc_Mesec))
        End With
    End Sub
    ''' <summary>
    ''' Appends the data values without clearing, so it only works after ParamOpst. Vk_Iznos,
    ''' Prva_Rata and Mes_Rata are passed as decimals and are 0 after DrugoReset.
    ''' </summary>
    Protected Sub ParamDod(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Primatel", bSif_Primatel))
            .Parameters.Add(New SqlClient.SqlParameter("@Dogovor_Br", bDogovor_Br))
            .Parameters.Add(New SqlClient.SqlParameter("@Vk_Iznos", bVk_Iznos))
            .Parameters.Add(New SqlClient.SqlParameter("@Prva_Rata", bPrva_Rata))
            .Parameters.Add(New SqlClient.SqlParameter("@Mes_Rata", bMes_Rata))
            .Parameters.Add(New SqlClient.SqlParameter("@Kr_Mesec", bKr_Mesec))
        End With
    End Sub
    ''' <summary>
    ''' Returns False and fills NasaGreska.Poraka when the object state is Nedefiniran or any key
    ''' part is blank. Only the first blank field, checked in the order firm, deduction code,
    ''' employee, start month, decides the message. The message joins the resource texts
    ''' "nevneseno", "pole" and the message for that field.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim Nev As String = resTek.GetString("nevneseno"), Pol As String = resTek.GetString("pole"), Gr As String = ""
        If eSostojba = SostDataObj.Nedefiniran Then NasaGreska.Poraka = "Nedefiniran" : Return False
        If bSifra_Firma = "" Then Gr = resTek.GetString("m-siffirma") _
        Else If bSif_Zadr = "" Then Gr = resTek.GetString("m-sifzadr") _
        Else If bSif_Rabot = "" Then Gr = resTek.GetString("m-sifrab") _
        Else If bPoc_Mesec = "" Then Gr = resTek.GetString("m-sifrab")
        If Gr <> "" Then NasaGreska.Poraka = Nev + Pol + Gr : Return False
        Return True
    End Function
    ''' <summary>
    ''' DaliSifra controls whether the key columns are also read from the row. Any exception is
    ''' shown in a message box and swallowed, so fields read before the failing column keep their
    ''' new values and later fields keep their old ones.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Dim ISOMj As Integer = -1
        Try
            If DaliSifra Then
                bSifra_Firma = Convert.ToString(sqlRead("Sifra_Firma"))
                bSif_Rabot = Convert.ToString(sqlRead("Sif_Rabot"))
                bSif_Zadr = Convert.ToString(sqlRead("Sif_Zadr"))
                bPoc_Mesec = Convert.ToString(sqlRead("Poc_Mesec"))
            End If
            bSif_Primatel = Convert.ToString(sqlRead("Sif_Primatel"))
            bDogovor_Br = Convert.ToString(sqlRead("Dogovor_Br"))
            bKr_Mesec = Convert.ToString(sqlRead("Kr_Mesec"))
            ' ObjVoDec and ObjVoStr are used here in place of Convert.ToString, so database NULLs
            ' in these columns go through those helpers.
            bVk_Iznos = ObjVoDec(sqlRead("Vk_Iznos"))
            bPrva_Rata = ObjVoDec(sqlRead("Prva_Rata"))
            bMes_Rata = ObjVoDec(sqlRead("Mes_Rata"))
            bNacinObr = ObjVoStr(sqlRead("NacinObr"))
        Catch exc As Exception
            MsgBox(exc.Message + exc.Source + exc.GetBaseException.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Appends the four key values from the object's own fields. The caller must clear the
    ''' parameters first, as ParamBrisi does.
    ''' </summary>
    Private Sub ParamKluc(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", bSif_Rabot))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", bSifra_Firma))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Zadr", bSif_Zadr))
            .Parameters.Add(New SqlClient.SqlParameter("@Poc_Mesec", bPoc_Mesec))
        End With
    End Sub
    ''' <summary>
    ''' Staging fields for a load requested through the Podigni overload. They hold the requested
    ''' key apart from the b-fields until the base load runs.
    ''' </summary>
    Private pSifra_Firma As String, pSif_Rabot As String, pSif_Zadr As String, pSif_Primatel As String, pPoc_Mesec As String
    Private Sub ParamKluc_OdParam(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", pSif_Rabot))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", pSifra_Firma))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Zadr", pSif_Zadr))
            .Parameters.Add(New SqlClient.SqlParameter("@Poc_Mesec", pPoc_Mesec))
        End With
    End Sub
    ''' <summary>
    ''' Checks only the firm, employee and deduction codes. Poc_Mesec is not tested, so its setter
    ''' triggers a reload only when those three are already filled. GledajBroj is ignored.
    ''' </summary>
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        If bSifra_Firma = "" Or bSif_Rabot = "" Or bSif_Zadr = "" Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Stores the caller's key in the p-fields, which ParamPodigni reads when its flag is False,
    ''' then runs the base load with False. Listeners are notified whatever the result.
    ''' </summary>
    Public Overloads Function Podigni(ByVal Sifra_Firma As String, ByVal Sif_Rabot As String, ByVal Sif_Zadr As String, _
        ByVal OpcPostoi As PodigniOpcii, ByRef NasaGreska As Greski) As Boolean
        pSifra_Firma = Sifra_Firma : pSif_Rabot = Sif_Rabot : pSif_Zadr = Sif_Zadr
        Podigni = MyBase.Podigni(False, OpcPostoi, NasaGreska)
        RaiseEvent DodeliOdObj()
    End Function
    ''' <summary>
    ''' Reloads using the object's own key. The error details from the base call go into a local
    ''' variable and are not returned, so callers see only the Boolean result.
    ''' </summary>
    Private Function SebePodigni() As Boolean
        Dim MuTrebaNaOdgovornost As Greski
        SebePodigni = Podigni(True, PodigniOpcii.PostoiNepostoi, MuTrebaNaOdgovornost)
        RaiseEvent DodeliOdObj()
    End Function
    Public Property Sifra_Firma() As String
        Get
            Return bSifra_Firma
        End Get
        Set(ByVal value As String)
            ' Trim raises an exception if value is Nothing. When the key is complete after this
            ' assignment, a reload runs at once. For example, with the employee and deduction
            ' codes already set, setting the firm code triggers exactly one load.
            bSifra_Firma = value.Trim
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property
    Public Property Sif_Zadr() As String
        Get
            Return bSif_Zadr
        End Get
        Set(ByVal value As String)
            bSif_Zadr = value.Trim
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property
    Public Property Sif_Rabot() As String
        Get
            Return bSif_Rabot
        End Get
        Set(ByVal value As String)
            bSif_Rabot = value.Trim
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property
    Public Property Poc_Mesec() As String
        Get
            Return bPoc_Mesec
        End Get
        Set(ByVal value As String)
            ' Trims the value and reloads only when the firm, employee and deduction codes are all
            ' present, because KompletenKluc does not look at the start month.
            bPoc_Mesec = value.Trim
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property
    Public Property Dogovor_Br() As String
        Get
            Return bDogovor_Br
        End Get
        Set(ByVal value As String)
            bDogovor_Br = value.Trim
        End Set
    End Property
    Public Property Sif_Primatel() As String
        Get
            Return bSif_Primatel
        End Get
        Set(ByVal value As String)
            bSif_Primatel = value.Trim
        End Set
    End Property
    Public Property Kr_Mesec() As String
        Get
            Return bKr_Mesec
        End Get
        Set(ByVal value As String)
            bKr_Mesec = value.Trim
        End Set
    End Property
    Public Property Vk_Iznos() As Decimal
        Get
            Return bVk_Iznos
        End Get
        Set(ByVal value As Decimal)
            bVk_Iznos = value
        End Set
    End Property
    Public Property Mes_Rata() As Decimal
        Get
            Return bMes_Rata
        End Get
        Set(ByVal value As Decimal)
            bMes_Rata = value
        End Set
    End Property
    Public Property Prva_Rata() As Decimal
        Get
            Return bPrva_Rata
        End Get
        Set(ByVal value As Decimal)
            bPrva_Rata = value
        End Set
    End Property
    ''' <summary>
    ''' Read-only, filled only by Smesti from the NacinObr column and cleared by DrugoReset.
    ''' </summary>
    Public ReadOnly Property NacinObr() As String
        Get
            Return bNacinObr
        End Get
    End Property
End Class
''' <summary>
''' Works like BazaVnZadr, but the key is only the firm, employee and deduction codes. Poc_Mesec is
''' handled as ordinary data, and load, change and delete use the procedures with the 3 suffix.
''' </summary>
Public Class BazaVnZadr3 : Inherits BazaOpstObj
    Public Event DodeliOdObj()
    Private bSifra_Firma As String, bSif_Rabot As String, bSif_Zadr As String, bPoc_Mesec As String
    Private bDogovor_Br As String, bSif_Primatel As String, bKr_Mesec As String, bNacinObr As String
    Private bVk_Iznos As Decimal, bMes_Rata As Decimal, bPrva_Rata As Decimal
    Public Overrides Function InternoIme() As String
        Return "VnZadr"
    End Function
    Protected Overrides Sub KlucReset()
        bSifra_Firma = "" : bSif_Rabot = ""
    End Sub
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bSif_Rabot = Sifra
    End Sub
    Public Overrides Sub DrugoReset()
        bDogovor_Br = "" : bVk_Iznos = Nothing : bMes_Rata = Nothing : bPrva_Rata = Nothing : bNacinObr = ""
        RaiseEvent DodeliOdObj()
    End Sub
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            ' Both branches send only three key values, so the start month plays no part in
            ' selecting the row to load.
            .CommandText = "pl_PodigniVnZadr3" : .Parameters.Clear()
            If SebePodigni Then ParamOpst(MojCmd) Else ParamKluc_OdParam(MojCmd)
        End With
    End Sub
    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            ' The insert uses the same procedure name as BazaVnZadr, and ParamDod carries
            ' Poc_Mesec here as data.
            .CommandText = "pl_ZacuvajVnZadr" : .Parameters.Clear()
            ParamOpst(MojCmd) : ParamDod(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            ' As in BazaVnZadr, ParamOpst clears the parameters, so leftovers from an earlier
            ' command are dropped.
            .CommandText = "pl_IzmeniVnZadr3"
            ParamOpst(MojCmd) : ParamDod(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiVnZadr3" : .Parameters.Clear()
            ParamKluc(MojCmd)
        End With
    End Sub
    Public Sub ForsCepnat()
        ObrabCepnat(True)
    End Sub
    ''' <summary>
    ''' Adds the three key values after clearing. Unlike the first class, Poc_Mesec is not sent
    ''' here.
    ''' </summary>
    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", bSifra_Firma))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", bSif_Rabot))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Zadr", bSif_Zadr))
        End With
    End Sub
    ''' <summary>
    ''' Poc_Mesec is sent among the data values, between Mes_Rata and Kr_Mesec, because in this
    ''' class it is not part of the key.
    ''' </summary>
    Protected Sub ParamDod(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Primatel", bSif_Primatel))
            .Parameters.Add(New SqlClient.SqlParameter("@Dogovor_Br", bDogovor_Br))
            .Parameters.Add(New SqlClient.SqlParameter("@Vk_Iznos", bVk_Iznos))
            .Parameters.Add(New SqlClient.SqlParameter("@Prva_Rata", bPrva_Rata))
            .Parameters.Add(New SqlClient.SqlParameter("@Mes_Rata", bMes_Rata))
            .Parameters.Add(New SqlClient.SqlParameter("@Poc_Mesec", bPoc_Mesec))
            .Parameters.Add(New SqlClient.SqlParameter("@Kr_Mesec", bKr_Mesec))
        End With
    End Sub
    ''' <summary>
    ''' Checks the same things as BazaVnZadr but stops after the employee code, so a blank start
    ''' month does not fail validation.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlClient.SqlConnection) As Boolean
        Dim Nev As String = resTek.GetString("nevneseno"), Pol As String = resTek.GetString("pole"), Gr As String = ""
        If eSostojba = SostDataObj.Nedefiniran Then NasaGreska.Poraka = "Nedefiniran" : Return False
        If bSifra_Firma = "" Then Gr = resTek.GetString("m-siffirma") _
        Else If bSif_Zadr = "" Then Gr = resTek.GetString("m-sifzadr") _
        Else If bSif_Rabot = "" Then Gr = resTek.GetString("m-sifrab")
        If Gr <> "" Then NasaGreska.Poraka = Nev + Pol + Gr : Return False
        Return True
    End Function
    ''' <summary>
    ''' Poc_Mesec is read outside the DaliSifra block, so each row read refreshes it, even when the
    ''' key columns are skipped.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Dim ISOMj As Integer = -1
        Try
            If DaliSifra Then
                bSifra_Firma = Convert.ToString(sqlRead("Sifra_Firma"))
                bSif_Rabot = Convert.ToString(sqlRead("Sif_Rabot"))
                bSif_Zadr = Convert.ToString(sqlRead("Sif_Zadr"))
            End If
            bSif_Primatel = Convert.ToString(sqlRead("Sif_Primatel"))
            bDogovor_Br = Convert.ToString(sqlRead("Dogovor_Br"))
            bPoc_Mesec = Convert.ToString(sqlRead("Poc_Mesec"))
            bKr_Mesec = Convert.ToString(sqlRead("Kr_Mesec"))
            bVk_Iznos = ObjVoDec(sqlRead("Vk_Iznos"))
            bPrva_Rata = ObjVoDec(sqlRead("Prva_Rata"))
            bMes_Rata = ObjVoDec(sqlRead("Mes_Rata"))
            bNacinObr = ObjVoStr(sqlRead("NacinObr"))
        Catch exc As Exception
            MsgBox(exc.Message + exc.Source + exc.GetBaseException.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Three key parameters only, appended without clearing. ParamBrisi clears before calling it.
    ''' </summary>
    Private Sub ParamKluc(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", bSif_Rabot))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", bSifra_Firma))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Zadr", bSif_Zadr))
        End With
    End Sub
    ''' <summary>
    ''' pSif_Primatel and pPoc_Mesec are declared but are not sent by ParamKluc_OdParam in this
    ''' class.
    ''' </summary>
    Private pSifra_Firma As String, pSif_Rabot As String, pSif_Zadr As String, pSif_Primatel As String, pPoc_Mesec As String
    Private Sub ParamKluc_OdParam(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", pSif_Rabot))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", pSifra_Firma))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Zadr", pSif_Zadr))
        End With
    End Sub
    ''' <summary>
    ''' Uses the same three-field test as the class key, so it matches what ParamOpst and ParamKluc
    ''' send.
    ''' </summary>
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        If bSifra_Firma = "" Or bSif_Rabot = "" Or bSif_Zadr = "" Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Stages the three-part key for ParamKluc_OdParam, runs the base load with False, then
    ''' notifies listeners.
    ''' </summary>
    Public Overloads Function Podigni(ByVal Sifra_Firma As String, ByVal Sif_Rabot As String, ByVal Sif_Zadr As String, _
        ByVal OpcPostoi As PodigniOpcii, ByRef NasaGreska As Greski) As Boolean
        pSifra_Firma = Sifra_Firma : pSif_Rabot = Sif_Rabot : pSif_Zadr = Sif_Zadr
        Podigni = MyBase.Podigni(False, OpcPostoi, NasaGreska)
        RaiseEvent DodeliOdObj()
    End Function
    ''' <summary>
    ''' Same pattern as in BazaVnZadr. The error details stay local and only the success flag is
    ''' returned.
    ''' </summary>
    Private Function SebePodigni() As Boolean
        Dim MuTrebaNaOdgovornost As Greski
        SebePodigni = Podigni(True, PodigniOpcii.PostoiNepostoi, MuTrebaNaOdgovornost)
        RaiseEvent DodeliOdObj()
    End Function
    Public Property Sifra_Firma() As String
        Get
            Return bSifra_Firma
        End Get
        Set(ByVal value As String)
            ' Each key setter reloads once the three codes are all non-blank after trimming.
            ' Setting the codes one after another from blank therefore loads once, on the last
            ' assignment.
            bSifra_Firma = value.Trim
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property
    Public Property Sif_Zadr() As String
        Get
            Return bSif_Zadr
        End Get
        Set(ByVal value As String)
            bSif_Zadr = value.Trim
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property
    Public Property Sif_Rabot() As String
        Get
            Return bSif_Rabot
        End Get
        Set(ByVal value As String)
            bSif_Rabot = value.Trim
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property
    Public Property Dogovor_Br() As String
        Get
            Return bDogovor_Br
        End Get
        Set(ByVal value As String)
            bDogovor_Br = value.Trim
        End Set
    End Property
    Public Property Sif_Primatel() As String
        Get
            Return bSif_Primatel
        End Get
        Set(ByVal value As String)
            bSif_Primatel = value.Trim
        End Set
    End Property
    ''' <summary>
    ''' In this class the start month is plain data. Setting it starts no reload, and the next
    ''' Smesti replaces it.
    ''' </summary>
    Public Property Poc_Mesec() As String
        Get
            Return bPoc_Mesec
        End Get
        Set(ByVal value As String)
            bPoc_Mesec = value.Trim
        End Set
    End Property
    Public Property Kr_Mesec() As String
        Get
            Return bKr_Mesec
        End Get
        Set(ByVal value As String)
            bKr_Mesec = value.Trim
        End Set
    End Property
    Public Property Vk_Iznos() As Decimal
        Get
            Return bVk_Iznos
        End Get
        Set(ByVal value As Decimal)
            bVk_Iznos = value
        End Set
    End Property
    Public Property Mes_Rata() As Decimal
        Get
            Return bMes_Rata
        End Get
        Set(ByVal value As Decimal)
            bMes_Rata = value
        End Set
    End Property
    Public Property Prva_Rata() As Decimal
        Get
            Return bPrva_Rata
        End Get
        Set(ByVal value As Decimal)
            bPrva_Rata = value
        End Set
    End Property
    ''' <summary>
    ''' Read-only. Its value comes only from the NacinObr column in Smesti and is cleared by
    ''' DrugoReset.
    ''' </summary>
    Public ReadOnly Property NacinObr() As String
        Get
            Return bNacinObr
        End Get
    End Property
End Class
