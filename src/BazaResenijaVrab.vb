' Holds one employee-decision record in memory and maps it to and from SQL Server through stored
' procedures whose names and parameters are filled in by the overrides the base class calls. The
' integer decision number is the key; the private helpers choose which copy of it goes into a
' command. Reads fill the fields from a data reader, and saves send every field, with empty codes
' and zero amounts sent as NULL. Property setters trim text, skip values that have not changed and
' report a change through ObrabCepnat. DodeliOdObj is raised after each reset or load so that
' listeners can re-read the values.
Option Strict On
Option Explicit On

Public Class BazaResenijaVrab
    Inherits BazaOpstObj

    ''' <summary>
    ''' Raised at the end of DrugoReset, DodatnoRaise and both load paths, so subscribers see the
    ''' fields only after they have been fully reset or reloaded.
    ''' </summary>
    Public Event DodeliOdObj()

    Dim bSif_Rabot As String
    Dim bIme_TipResvrab As String
    Dim bSif_TipResVrab As String
    Dim bZabeleska As String
    Dim bFile_Resenije As String
    Dim bSif_Progr As String
    Dim bZa_Godina As String
    ''' <summary>
    ''' The "Nov" fields hold the new unit, position, program and status codes alongside the current
    ''' ones, and both sets are saved side by side.
    ''' </summary>
    Dim bSifra_Oe, bSifra_OeNov, bImeOrg As String
    Dim bSif_RabMesto, bSif_RabMestoNov, bIme_RabMestoNov As String
    Dim bSif_ProgrNov, bIme_ProgrNov As String
    Dim bBroj_Dogovor As String
    ''' <summary>
    ''' bIme_StsRabMesNov has no writer in this class, so Ime_StsRabMesNov returns whatever this
    ''' field already holds.
    ''' </summary>
    Dim bSif_StsRabMesto, bSif_StsRabMesNov, bIme_StsRabMesNov As String
    Dim bDatum, bDatum_Od, bDatum_Do As Date
    Dim bDog_brutoplataNov As Decimal
    Dim bDog_brutoplata As Decimal
    Dim bBroj_Resenie As Integer
    ''' <summary>
    ''' The key for loading by an explicit number, kept apart from bBroj_Resenie so that
    ''' Podigni(Integer, ...) does not overwrite the current key before the load.
    ''' </summary>
    Dim pBroj_Resenie As Integer
    ''' <summary>
    ''' Initialised to today's date; nothing in this class reads it afterwards.
    ''' </summary>
    Dim pDatum As Date = Date.Today

    Public Overrides Function InternoIme() As String
        Return "ResenijaVrab"
    End Function

    ''' <summary>
    ''' Clearing the key to 0 makes KompletenKluc and VoRed treat the object as having no usable
    ''' key.
    ''' </summary>
    Protected Overrides Sub KlucReset()
        bBroj_Resenie = 0
    End Sub
    ''' <summary>
    ''' Keys arrive as strings from the base class and are converted to the integer number here.
    ''' </summary>
    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        bBroj_Resenie = Konv.ObjVoInt(Sifra)
    End Sub

    ''' <summary>
    ''' Dates reset to today and amounts reset to 0. Because ParamOpst sends a 0 amount as NULL, a
    ''' reset record saves with NULL amounts but with today's dates.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        bDatum = Date.Today
        bSif_Rabot = ""
        bSif_TipResVrab = ""
        bZabeleska = ""
        bFile_Resenije = ""
        bSif_RabMesto = ""
        bSif_RabMestoNov = ""
        bSifra_Oe = ""
        bSifra_OeNov = ""
        bSif_Progr = ""
        bSif_ProgrNov = ""
        bDatum_Od = Date.Today
        bDatum_Do = Date.Today
        bZa_Godina = ""
        bDog_brutoplata = 0
        bDog_brutoplataNov = 0
        bBroj_Dogovor = ""
        bSif_StsRabMesto = ""
        bSif_StsRabMesNov = ""

        ' The looked-up type name is cleared separately, so a reset never leaves the name of an
        ' earlier record visible.
        PrazniTugiSifri()
        RaiseEvent DodeliOdObj()
    End Sub

    Private Sub PrazniTugiSifri()
        bIme_TipResvrab = ""
    End Sub

    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub
    '----------------------------------------------
    ' pomoshni subrutini za setiranje na parametrite
    '----------------------------------------------
    Private Sub ParamKluc(ByVal MojCmd As SqlClient.SqlCommand)
        ' Binds the key from bBroj_Resenie, so it describes the record currently in memory.
        With MojCmd
            .Parameters.Add(New SqlClient.SqlParameter("@Broj_Resenie", bBroj_Resenie))
        End With
    End Sub

    Private Sub ParamKluc_OdParam(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            ' Binds the key from pBroj_Resenie, which is set only by the public Podigni overload.
            .Parameters.Add(New SqlClient.SqlParameter("@Broj_Resenie", pBroj_Resenie))
        End With
    End Sub

    ''' <summary>
    ''' With the flag True the key comes from bBroj_Resenie, and otherwise from pBroj_Resenie. This
    ''' matches SebePodigni passing True and the public Podigni passing False after it stores its
    ''' argument.
    ''' </summary>
    Protected Overloads Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniResenijaVrab"
            ' Clearing first keeps a reused command from carrying parameters left over from an
            ' earlier call.
            .Parameters.Clear()
            If SebePodigni Then
                ParamKluc(MojCmd)
            Else
                ParamKluc_OdParam(MojCmd)
            End If
        End With
    End Sub
    Protected Overloads Overrides Sub ParamPodigni(ByVal MojCmd As SqlClient.SqlCommand, ByRef Sifra As String)
        With MojCmd
            .CommandText = "pl_PodigniResenijaVrab"
            .Parameters.Clear()

            ' This overload takes the key as text, for example "125" becomes 125, and ignores both
            ' stored key fields.
            .Parameters.Add(New SqlClient.SqlParameter("@Broj_Resenie", Konv.ObjVoInt(Sifra)))
        End With
    End Sub
    ''' <summary>
    ''' Inserts and updates share one parameter list through ParamOpst and differ only in the
    ''' procedure name.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajResenijaVrab"
            ParamOpst(MojCmd)
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniResenijaVrab"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Sub ParamOpst(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd

            .Parameters.Clear()
            ParamKluc(MojCmd)
            .Parameters.Add(New SqlClient.SqlParameter("@Datum", bDatum))
            ' Each empty code is sent as DBNull, so "" is stored as NULL rather than as an empty
            ' string. CType to Object lets IIf return either branch under Option Strict.
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", IIf(bSif_Rabot = "", DBNull.Value, CType(bSif_Rabot, Object))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_TipResVrab", IIf(bSif_TipResVrab = "", DBNull.Value, CType(bSif_TipResVrab, Object))))
            .Parameters.Add(New SqlClient.SqlParameter("@File_Resenie", IIf(bFile_Resenije = "", DBNull.Value, CType(bFile_Resenije, Object))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_RabMesto", IIf(bSif_RabMesto = "", DBNull.Value, CType(bSif_RabMesto, Object))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(bSifra_Oe = "", DBNull.Value, CType(bSifra_Oe, Object))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Progr", IIf(bSif_Progr = "", DBNull.Value, CType(bSif_Progr, Object))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_StsRabMesto", IIf(bSif_StsRabMesto = "", DBNull.Value, CType(bSif_StsRabMesto, Object))))
            ' A zero amount is sent as NULL, so a real amount of 0 cannot be stored. For example,
            ' bDog_brutoplata = 0 becomes NULL, while 1500.50 is sent as is.
            .Parameters.Add(New SqlClient.SqlParameter("@Dog_brutoplata", IIf(bDog_brutoplata = 0, DBNull.Value, CType(bDog_brutoplata, Object))))

            ' Only the exact date 1900-01-01 becomes NULL. The default today's date set by
            ' DrugoReset is sent as a real date.
            .Parameters.Add(New SqlClient.SqlParameter("@Datum_Od", IIf(bDatum_Od = Convert.ToDateTime("1900-01-01"), DBNull.Value, CType(bDatum_Od, Object))))
            .Parameters.Add(New SqlClient.SqlParameter("@Datum_Do", IIf(bDatum_Do = Convert.ToDateTime("1900-01-01"), DBNull.Value, CType(bDatum_Do, Object))))
            .Parameters.Add(New SqlClient.SqlParameter("@Za_Godina", IIf(bZa_Godina = "", DBNull.Value, CType(bZa_Godina, Object))))
            .Parameters.Add(New SqlClient.SqlParameter("@Zabeleska", IIf(bZabeleska = "", DBNull.Value, CType(bZabeleska, Object))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_OeNov", IIf(bSifra_OeNov = "", DBNull.Value, CType(bSifra_OeNov, Object))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_RabMestoNov", IIf(bSif_RabMestoNov = "", DBNull.Value, CType(bSif_RabMestoNov, Object))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_ProgrNov", IIf(bSif_ProgrNov = "", DBNull.Value, CType(bSif_ProgrNov, Object))))
            ' The parameter name is spelled with a lowercase "nov", matching the column that
            ' Smesti reads back.
            .Parameters.Add(New SqlClient.SqlParameter("@Dog_brutoplatanov", IIf(bDog_brutoplataNov = 0, DBNull.Value, CType(bDog_brutoplataNov, Object))))
            .Parameters.Add(New SqlClient.SqlParameter("@Broj_Dogovor", IIf(bBroj_Dogovor = "", DBNull.Value, CType(bBroj_Dogovor, Object))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_StsRabMesNov", IIf(bSif_StsRabMesNov = "", DBNull.Value, CType(bSif_StsRabMesNov, Object))))

        End With
    End Sub
    ''' <summary>
    ''' A delete needs only the current key, which is taken from bBroj_Resenie.
    ''' </summary>
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiResenijaVrab"
            .Parameters.Clear()
            ParamKluc(MojCmd)
        End With
        '-------------------------------------------
    End Sub

    ''' <summary>
    ''' Checks whether the object may be saved. It needs a defined state and a positive decision
    ''' number, and it writes the reason into NasaGreska.Poraka when it refuses.
    ''' </summary>
    Public Overrides Function VoRed( _
                        ByRef NasaGreska As wplata5.Greski, _
                        ByVal cnTek As SqlClient.SqlConnection _
                       ) As Boolean

        Dim MoeDopolnitelnaPoraka, poraka1, poraka2 As String
        poraka1 = resTek.GetString("nevneseno")
        poraka2 = resTek.GetString("pole")
        MoeDopolnitelnaPoraka = ""

        ' An undefined object is refused before any field is checked, with a fixed message instead
        ' of a resource text.
        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If
        If bBroj_Resenie <= 0 Then
            MoeDopolnitelnaPoraka = resTek.GetString("m-imenacpres")
        End If
        ' The message joins the "not entered" and "field" resource texts with the field name. For
        ' example, bBroj_Resenie = 0 returns False with those three texts concatenated.
        If MoeDopolnitelnaPoraka <> "" Then
            NasaGreska.Poraka = poraka1 & poraka2 & MoeDopolnitelnaPoraka
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Copies one reader row into the fields. The key is copied only when DaliSifra is True, so a
    ''' load can keep the key already in memory.
    ''' </summary>
    Protected Overrides Sub Smesti( _
                    ByVal sqlRead As System.Data.SqlClient.SqlDataReader, _
                    ByVal DaliSifra As Boolean _
                    )

        Try
            'smestuvanje
            If DaliSifra Then
                bBroj_Resenie = Konv.ObjVoInt(sqlRead("Broj_Resenie"))

            End If
            bDatum = Konv.ObjVoDate(sqlRead("Datum"))
            bSif_Rabot = Konv.ObjVoStr(sqlRead("Sif_Rabot"))
            bZabeleska = Konv.ObjVoStr(sqlRead("Zabeleska"))
            bFile_Resenije = Konv.ObjVoStr(sqlRead("File_Resenie"))
            bSif_RabMesto = Konv.ObjVoStr(sqlRead("Sif_RabMesto"))
            bSif_TipResVrab = Konv.ObjVoStr(sqlRead("Sif_TipResVrab"))
            bSifra_Oe = Konv.ObjVoStr(sqlRead("Sifra_Oe"))
            bSif_Progr = Konv.ObjVoStr(sqlRead("Sif_Progr"))
            bDog_brutoplata = Konv.ObjVoDec(sqlRead("Dog_brutoplata"))
            bDog_brutoplataNov = Konv.ObjVoDec(sqlRead("Dog_brutoplatanov"))
            bDatum_Od = Konv.ObjVoDate(sqlRead("Datum_Od"))
            bDatum_Do = Konv.ObjVoDate(sqlRead("Datum_Do"))
            bZa_Godina = Konv.ObjVoStr(sqlRead("Za_Godina"))
            ' The name fields are filled only here from joined columns and are never sent back in
            ' ParamOpst.
            bIme_TipResvrab = Konv.ObjVoStr(sqlRead("Ime_TipResVrab"))
            bSif_RabMestoNov = Konv.ObjVoStr(sqlRead("Sif_RabMestoNov"))
            bSifra_OeNov = Konv.ObjVoStr(sqlRead("Sifra_OeNov"))
            bSif_ProgrNov = Konv.ObjVoStr(sqlRead("Sif_ProgrNov"))
            ' The new position and program names and the unit name are read from columns named
            ' without "Nov", and Ime_OeNov returns bImeOrg.
            bIme_RabMestoNov = Konv.ObjVoStr(sqlRead("Ime_RabMesto"))
            bImeOrg = Konv.ObjVoStr(sqlRead("ImeOrg"))
            bIme_ProgrNov = Konv.ObjVoStr(sqlRead("Ime_Progr"))
            bBroj_Dogovor = Konv.ObjVoStr(sqlRead("Broj_Dogovor"))
            bSif_StsRabMesto = Konv.ObjVoStr(sqlRead("Sif_StsRabMesto"))
            bSif_StsRabMesNov = Konv.ObjVoStr(sqlRead("Sif_StsRabMesNov"))

        Catch ex As Exception
            ' If a column is missing, the reader throws, the error is shown in a message box and
            ' the remaining fields keep their earlier values.
            MsgBox((ex.Message + (ex.Source + ex.GetBaseException.ToString)))
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the record for the current bBroj_Resenie and treats both outcomes as acceptable
    ''' through PostoiNepostoi. The error object is passed without being set first.
    ''' </summary>
    Private Function SebePodigni() As Boolean
        Dim NasaGreska As Greski
        SebePodigni = Podigni(True, PodigniOpcii.PostoiNepostoi, NasaGreska)
        RaiseEvent DodeliOdObj()

    End Function

    ''' <summary>
    ''' Stores the requested number in pBroj_Resenie and then loads with the flag False, so the
    ''' command is keyed by this number.
    ''' </summary>
    Public Overloads Function Podigni(ByVal Broj_Resenie As Integer, ByVal OpcPostoi As PodigniOpcii, ByRef NasaGreska As Greski) As Boolean
        pBroj_Resenie = Broj_Resenie

        Podigni = Podigni(False, OpcPostoi, NasaGreska)
        RaiseEvent DodeliOdObj()

    End Function

    ''' <summary>
    ''' GledajBroj is not used; the key counts as complete only when it is greater than 0.
    ''' </summary>
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        If bBroj_Resenie <= 0 Then Return False
        Return True
    End Function
    '--------------------------------------------------------
    '  kraj na standardizirani delovi
    '--------------------------------------------------------
#Region "Svojstva"
    'STANDARDNO
    ' Broj_Resenje    Datum   Sif_rabot       Sif_TipResVrab File_Resenie     
    ' Sif_RabMesto    Sifra_Oe    Sif_progr   Dog_brutoplata  Datum_Od    
    ' Datum_Do    Zabeleska   Za_Godina

    Public Overloads Property Broj_Resenie() As Integer
        Get
            Return bBroj_Resenie
        End Get
        Set(ByVal Value As Integer)
            ' The setter has no equality check, so assigning the same positive number loads the
            ' record again.
            bBroj_Resenie = Value
            ' Zero or negative numbers are stored without a load; for example, 0 leaves the other
            ' fields unchanged.
            If Not KompletenKluc(False) Then Exit Property


            ' Loading replaces every field from the database and raises DodeliOdObj.
            SebePodigni()
        End Set
    End Property


    Public Property Datum() As Date
        Get
            Datum = bDatum
        End Get
        Set(ByVal Value As Date)
            ' Setting the same date returns before ObrabCepnat, so a change is reported only for a
            ' new value.
            If Value = bDatum Then Exit Property

            bDatum = Value
            ObrabCepnat(True)

        End Set
    End Property


    Public Property Sif_Rabot() As String

        Get
            Sif_Rabot = bSif_Rabot
        End Get
        Set(ByVal Value As String)
            Dim nName As String
            ' Trimming comes before the comparison, so " A1 " set over "A1" counts as no change
            ' and is not reported.
            nName = Trim(Value)
            If nName = bSif_Rabot Then Exit Property
            bSif_Rabot = nName
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Sif_TipResVrab() As String
        Get

            Sif_TipResVrab = bSif_TipResVrab

        End Get
        Set(ByVal Value As String)
            Dim nName As String
            nName = Trim(Value)
            If nName = bSif_TipResVrab Then Exit Property

            bSif_TipResVrab = nName
            ObrabCepnat(True)
        End Set
    End Property


    Public Property Sif_RabMesto() As String
        Get
            Sif_RabMesto = bSif_RabMesto
        End Get
        Set(ByVal Value As String)
            Dim nName As String

            nName = Trim(Value)
            If nName = bSif_RabMesto Then Exit Property
            bSif_RabMesto = nName
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Sif_RabMestoNov() As String
        Get
            Sif_RabMestoNov = bSif_RabMestoNov
        End Get
        Set(ByVal Value As String)
            Dim nName As String

            nName = Trim(Value)
            If nName = bSif_RabMestoNov Then Exit Property
            bSif_RabMestoNov = nName
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Sif_ProgrNov() As String
        Get
            Sif_ProgrNov = bSif_ProgrNov
        End Get
        Set(ByVal Value As String)
            Dim nName As String

            nName = Trim(Value)
            If nName = bSif_ProgrNov Then Exit Property
            bSif_ProgrNov = nName
            ObrabCepnat(True)
        End Set
    End Property

    ''' <summary>
    ''' This name is read-only because it comes only from the joined column read in Smesti.
    ''' </summary>
    Public ReadOnly Property Ime_RabMestoNov() As String
        Get
            Ime_RabMestoNov = bIme_RabMestoNov

        End Get

    End Property

    Public ReadOnly Property Ime_ProgrNov() As String
        Get
            Ime_ProgrNov = bIme_ProgrNov

        End Get

    End Property


    Public Property Sifra_Oe() As String
        Get
            Sifra_Oe = bSifra_Oe
        End Get
        Set(ByVal Value As String)
            Dim nName As String

            nName = Trim(Value)
            If nName = bSifra_Oe Then Exit Property
            bSifra_Oe = nName
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Sifra_OeNov() As String
        Get
            Sifra_OeNov = bSifra_OeNov
        End Get
        Set(ByVal Value As String)
            Dim nName As String

            nName = Trim(Value)
            If nName = bSifra_OeNov Then Exit Property
            bSifra_OeNov = nName
            ObrabCepnat(True)
        End Set
    End Property

    ''' <summary>
    ''' The value is the unit name read from the ImeOrg column.
    ''' </summary>
    Public ReadOnly Property Ime_OeNov() As String
        Get
            Ime_OeNov = bImeOrg
        End Get
    End Property

    Public Property Sif_Progr() As String
        Get
            Sif_Progr = bSif_Progr
        End Get
        Set(ByVal Value As String)
            Dim nName As String

            nName = Trim(Value)
            If nName = bSif_Progr Then Exit Property
            bSif_Progr = nName
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Datum_Od() As Date
        Get
            Datum_Od = bDatum_Od
        End Get
        Set(ByVal Value As Date)
            If Value = bDatum_Od Then Exit Property

            bDatum_Od = Value
            ObrabCepnat(True)

        End Set
    End Property

    Public Property Datum_Do() As Date
        Get
            Datum_Do = bDatum_Do
        End Get
        Set(ByVal Value As Date)
            If Value = bDatum_Do Then Exit Property

            bDatum_Do = Value
            ObrabCepnat(True)

        End Set
    End Property

    Public Property Zabeleska() As String
        Get
            Zabeleska = bZabeleska
        End Get
        Set(ByVal Value As String)
            Dim nName As String

            nName = Trim(Value)
            If nName = bZabeleska Then Exit Property
            bZabeleska = nName
            ObrabCepnat(True)
        End Set
    End Property

    Public Property File_Resenije() As String
        Get
            File_Resenije = bFile_Resenije
        End Get
        Set(ByVal Value As String)
            Dim nName As String

            nName = Trim(Value)
            If nName = bFile_Resenije Then Exit Property
            bFile_Resenije = nName
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Za_Godina() As String
        Get
            ' The lowercase field spelling refers to bZa_Godina, because Visual Basic names are
            ' case-insensitive.
            Za_Godina = bZa_godina
        End Get
        Set(ByVal Value As String)
            Dim nName As String

            nName = Trim(Value)
            If nName = bZa_Godina Then Exit Property
            bZa_Godina = nName
            ObrabCepnat(True)
        End Set
    End Property

    Public ReadOnly Property Ime_TipResVrab() As String
        Get
            Ime_TipResVrab = bIme_TipResvrab
        End Get
    End Property
    ''' <summary>
    ''' Unlike the code setters, the setters for both amounts and for BrojDogovor store the value as
    ''' given. They do not trim, compare with the old value or call ObrabCepnat.
    ''' </summary>
    Public Property Dog_brutoplataNov() As Decimal
        Get
            Dog_brutoplataNov = bDog_brutoplataNov
        End Get
        Set(ByVal Value As Decimal)
            bDog_brutoplataNov = Value
        End Set
    End Property

    Public Property Dog_brutoplata() As Decimal
        Get
            Dog_brutoplata = bDog_brutoplata
        End Get
        Set(ByVal Value As Decimal)
            bDog_brutoplata = Value
        End Set
    End Property

    Public Property BrojDogovor() As String
        Get
            BrojDogovor = bBroj_Dogovor
        End Get
        Set(ByVal Value As String)
            bBroj_Dogovor = Value
        End Set
    End Property

    ''' <summary>
    ''' The current and new position statuses follow the same trim and compare pattern as the other
    ''' code setters.
    ''' </summary>
    Public Property Sif_StsRabMesto() As String
        Get
            Sif_StsRabMesto = bSif_StsRabMesto
        End Get
        Set(ByVal Value As String)
            Dim nName As String

            nName = Trim(Value)
            If nName = bSif_StsRabMesto Then Exit Property
            bSif_StsRabMesto = nName
            ObrabCepnat(True)
        End Set
    End Property

    Public Property Sif_StsRabMesNov() As String
        Get
            Sif_StsRabMesNov = bSif_StsRabMesNov
        End Get
        Set(ByVal Value As String)
            Dim nName As String

            nName = Trim(Value)
            If nName = bSif_StsRabMesNov Then Exit Property
            bSif_StsRabMesNov = nName
            ObrabCepnat(True)
        End Set
    End Property
    ''' <summary>
    ''' Always read-only, and returns the value held in bIme_StsRabMesNov.
    ''' </summary>
    Public ReadOnly Property Ime_StsRabMesNov() As String
        Get
            Ime_StsRabMesNov = bIme_StsRabMesNov
        End Get
    End Property
#End Region

End Class
