Imports System.Data.SqlClient

''' <summary>
''' Monthly pay settings for one firm and year-month. bGodMes and bSifra_Firma together select the
''' row, but only bGodMes goes through SmestiKluc.
''' </summary>
Public Class BazaPodMes
    Inherits BazaOpstObj

    ''' <summary>
    ''' Raised after every load attempt, including a failed one, and from DodatnoRaise.
    ''' </summary>
    Public Event DodeliOdObj()

    Private bGodMes As String
    Private bSati_Mes As Integer
    ''' <summary>
    ''' The firm code, the second half of the key, held as an Integer. A value of zero or below
    ''' makes KompletenKluc return False, so neither key setter starts a load while it is unset.
    ''' </summary>
    Private bSifra_Firma As Integer
    ''' <summary>
    ''' Each value field from here down is zeroed in DrugoReset, read in Smesti and sent in
    ''' ParamOpst. A field added here has to be added in all three places, or it will be saved,
    ''' loaded or cleared inconsistently.
    ''' </summary>
    Private bMin_Plata, bMin_Plata_PIO, bVred_Bod, bKurs_EUR As Decimal
    Private bKurs_USD, bDen_Ishrana, bDen_Prevoz, bMesProsPlata As Decimal
    Private bPros_Koef, bPros_Koef2, bMaxPlataPrid As Decimal
    Private bProc_PD1, bProc_PD2, bProc_PD3, bProc_PIO As Decimal
    Private bProc_ZDR, bProc_Vrab, bProc_Vodost, bProc_DopolZdr As Decimal
    ''' <summary>
    ''' bProc_StopKom and bProc_Komora_dr sit together, but only bProc_Komora_dr keeps its own name
    ''' in the database. bProc_StopKom travels under the Komora_RM name.
    ''' </summary>
    Private bProc_StopKom, bProc_Komora_dr As Decimal

#Region " Preset "
    Public Overrides Function InternoIme() As String
        Return "PodMes"
    End Function

    ''' <summary>
    ''' Left empty, so a base reset never clears bGodMes. The year-month survives a reset along with
    ''' the firm code.
    ''' </summary>
    Protected Overrides Sub KlucReset()
    End Sub

    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        ' The incoming text is stored as given, without the Trim that the GodMes setter applies,
        ' and no load is started from here.
        bGodMes = Sifra
    End Sub

    ''' <summary>
    ''' Clears every value field but neither key. bSifra_Firma stays set, so the next record stays
    ''' on the same firm.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        bSati_Mes = 0
        bMin_Plata = 0
        bMin_Plata_PIO = 0
        bVred_Bod = 0
        bKurs_EUR = 0
        bKurs_USD = 0
        bDen_Ishrana = 0
        bDen_Prevoz = 0
        bMesProsPlata = 0
        bPros_Koef = 0
        bPros_Koef2 = 0
        bProc_PD1 = 0
        bProc_PD2 = 0
        bProc_PD3 = 0
        bProc_PIO = 0
        bProc_ZDR = 0
        bProc_Vrab = 0
        bProc_Vodost = 0
        bProc_DopolZdr = 0
        bProc_StopKom = 0
        bProc_Komora_dr = 0
        bMaxPlataPrid = 0
    End Sub

    Protected Overrides Sub DodatnoRaise()
        ' The base class calls DodatnoRaise, and this forwards it to this class's own DodeliOdObj
        ' event, so listeners on a BazaPodMes instance hear it alongside the raises after each
        ' load.
        RaiseEvent DodeliOdObj()
    End Sub
#End Region

#Region " SQL "
    ''' <summary>
    ''' The field resets come after ParamOpst, so the parameters are built from the values as
    ''' entered. KlucReset is empty here, so bGodMes is not cleared.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajPodMes"
            ' ParamOpst clears the parameter list before filling it, so the command carries
            ' exactly the save parameters, whatever was on it before.
            ParamOpst(MojCmd)
            KlucReset()
            ' After this line every value field is zero while both keys remain. Code that reads
            ' the properties after a save sees zeros, not the values just saved.
            DrugoReset()
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            ' The parameter set is the same as for a new record; only the procedure name differs.
            ' The value fields are zeroed afterwards in the same way.
            .CommandText = "pl_IzmeniPodMes"
            ParamOpst(MojCmd)
            KlucReset()
            DrugoReset()
        End With
    End Sub

    Protected Sub ParamOpst(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            ' The command object is reused across calls, so earlier parameters are removed before
            ' these are added.
            .Parameters.Clear()
            ' If the key came through SmestiKluc, Podigni or Podigni1, @GodMes is sent exactly as
            ' it was passed in, including any surrounding spaces.
            .Parameters.Add(New SqlParameter("@GodMes", bGodMes))
            .Parameters.Add(New SqlParameter("@Sati_Mes", bSati_Mes))
            .Parameters.Add(New SqlParameter("@Min_Plata", bMin_Plata))
            .Parameters.Add(New SqlParameter("@Min_Plata_PIO", bMin_Plata_PIO))
            .Parameters.Add(New SqlParameter("@Vred_Bod", bVred_Bod))
            .Parameters.Add(New SqlParameter("@Kurs_EUR", bKurs_EUR))
            .Parameters.Add(New SqlParameter("@Kurs_USD", bKurs_USD))
            .Parameters.Add(New SqlParameter("@Den_Ishrana", bDen_Ishrana))
            .Parameters.Add(New SqlParameter("@Den_Prevoz", bDen_Prevoz))
            .Parameters.Add(New SqlParameter("@Sifra_Firma", bSifra_Firma))

            .Parameters.Add(New SqlParameter("@MesProsPlata", bMesProsPlata))
            .Parameters.Add(New SqlParameter("@Pros_Koef", bPros_Koef))
            .Parameters.Add(New SqlParameter("@Pros_Koef2", bPros_Koef2))
            .Parameters.Add(New SqlParameter("@Proc_PD1", bProc_PD1))
            .Parameters.Add(New SqlParameter("@Proc_PD2", bProc_PD2))
            .Parameters.Add(New SqlParameter("@Proc_PD3", bProc_PD3))
            .Parameters.Add(New SqlParameter("@Proc_PIO", bProc_PIO))
            .Parameters.Add(New SqlParameter("@Proc_ZDR", bProc_ZDR))

            .Parameters.Add(New SqlParameter("@Proc_Vrab", bProc_Vrab))
            ' The field bProc_Vodost is sent as @Proc_Vodostop, and Smesti reads it from the
            ' column Proc_Vodostop. Renaming either side means changing both methods.
            .Parameters.Add(New SqlParameter("@Proc_Vodostop", bProc_Vodost))
            .Parameters.Add(New SqlParameter("@Proc_DopolZdr", bProc_DopolZdr))
            ' bProc_StopKom is sent as @Proc_Komora_RM, and Smesti reads it back from the column
            ' Proc_Komora_RM.
            .Parameters.Add(New SqlParameter("@Proc_Komora_RM", bProc_StopKom))
            .Parameters.Add(New SqlParameter("@Proc_Komora_Dr", bProc_Komora_dr))
            .Parameters.Add(New SqlParameter("@MaxPlataPrid", bMaxPlataPrid))

        End With
    End Sub

    ''' <summary>
    ''' Deletion goes through the shared pl_BrisiMatic procedure, which takes the key (here the month
    ''' and the company) and the table name instead of a procedure per table.
    ''' </summary>
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiMatic"
            .Parameters.Clear()
            ' The year-month goes in the generic @Sifra slot, and @Tabela picks the PODMES table.
            ' The firm code is passed as an extra named parameter.
            .Parameters.Add(New SqlParameter("@Sifra", bGodMes))
            .Parameters.Add(New SqlParameter("@Tabela", "PODMES"))
            .Parameters.Add(New SqlParameter("@Sifra_Firma", bSifra_Firma))
        End With
    End Sub

    ''' <summary>
    ''' Only the first failing check is reported. Hours per month are checked before the year-month,
    ''' and 0 hours counts as not entered.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlConnection) As Boolean
        Dim InterGreska As String
        Dim Poraka1 As String = resTek.GetString("nevneseno")
        Dim Poraka2 As String = resTek.GetString("pole")
        InterGreska = ""

        If eSostojba = SostDataObj.Nedefiniran Then
            ' An undefined object gets the fixed text "Nedefiniran" rather than a resource string,
            ' and neither field is checked.
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        ElseIf bSati_Mes = 0 Then
            InterGreska = resTek.GetString("m-satimes")
        ElseIf bGodMes Is Nothing OrElse bGodMes.Trim = "" Then
            InterGreska = resTek.GetString("m-godmes")
        End If
        If InterGreska <> "" Then
            ' The message is the two resource texts followed by the text for the failing field.
            ' For example, with bSati_Mes = 0 and bGodMes empty, only the m-satimes text is
            ' appended, because the ElseIf chain stops at its first match.
            NasaGreska.Poraka = Poraka1 & Poraka2 & InterGreska
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' DaliSifra decides whether the key is also taken from the row. Loading with False keeps the
    ''' current bGodMes.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As System.Data.SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Dim TekPlan As Integer = -1
        Dim Posledna As Boolean

        Try
            If DaliSifra Then
                ' Convert.ToString turns a DBNull column into an empty string, so a NULL
                ' year-month becomes "" before Trim runs.
                bGodMes = Convert.ToString(sqlRead.Item("GODMES")).Trim
            End If
            ' Each column is looked up by name. A column missing from the reader raises an
            ' exception at that point, and the assignments after it do not run.
            bSati_Mes = Konv.ObjVoInt(sqlRead.Item("Sati_Mes"))
            bMin_Plata = Konv.ObjVoDec(sqlRead.Item("Min_Plata"))
            bMin_Plata_PIO = Konv.ObjVoDec(sqlRead.Item("Min_Plata_PIO"))
            bVred_Bod = Konv.ObjVoDec(sqlRead.Item("Vred_Bod"))
            bKurs_EUR = Konv.ObjVoDec(sqlRead.Item("Kurs_EUR"))
            bKurs_USD = Konv.ObjVoDec(sqlRead.Item("Kurs_USD"))
            bDen_Ishrana = Konv.ObjVoDec(sqlRead.Item("Den_Ishrana"))
            bDen_Prevoz = Konv.ObjVoDec(sqlRead.Item("Den_Prevoz"))
            bMesProsPlata = Konv.ObjVoDec(sqlRead.Item("MesProsPlata"))
            bPros_Koef = Konv.ObjVoDec(sqlRead.Item("Pros_Koef"))
            bPros_Koef2 = Konv.ObjVoDec(sqlRead.Item("Pros_Koef2"))
            bProc_PD1 = Konv.ObjVoDec(sqlRead.Item("Proc_PD1"))
            bProc_PD2 = Konv.ObjVoDec(sqlRead.Item("Proc_PD2"))
            bProc_PD3 = Konv.ObjVoDec(sqlRead.Item("Proc_PD3"))
            bProc_PIO = Konv.ObjVoDec(sqlRead.Item("Proc_PIO"))
            bProc_ZDR = Konv.ObjVoDec(sqlRead.Item("Proc_ZDR"))
            bProc_Vrab = Konv.ObjVoDec(sqlRead.Item("Proc_Vrab"))
            bProc_Vodost = Konv.ObjVoDec(sqlRead.Item("Proc_Vodostop"))
            bProc_DopolZdr = Konv.ObjVoDec(sqlRead.Item("Proc_DopolZdr"))
            bProc_StopKom = Konv.ObjVoDec(sqlRead.Item("Proc_Komora_RM"))
            bProc_Komora_dr = Konv.ObjVoDec(sqlRead.Item("Proc_Komora_Dr"))
            bMaxPlataPrid = Konv.ObjVoDec(sqlRead.Item("MaxPlataPrid"))
        Catch err As Exception
            ' The error is shown to the user and then rethrown unchanged, so the caller still sees
            ' the failure. Fields after the failing column keep their earlier values.
            MsgBox(err.Message & err.Source & err.GetBaseException.ToString)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Both branches key the load by firm code and year-month.
    ''' </summary>
    Protected Overrides Sub ParamPodigni(ByVal MojCmd As System.Data.SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            ' The list is cleared before the key is added, so a command reused from a save or
            ' delete carries only these two key parameters.
            .CommandText = "pl_PodigniPodMes"
            .Parameters.Clear()
            If SebePodigni Then
                ' Both helpers add @Sifra_Firma and then @GodMes from the current fields, so the
                ' SebePodigni flag does not change what is sent.
                ParamKluc(MojCmd)
            Else
                ParamKluc_OdParam(MojCmd)
            End If
        End With
    End Sub

    Private Sub ParamKluc(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlParameter("@Sifra_Firma", bSifra_Firma))
            .Parameters.Add(New SqlParameter("@GodMes", bGodMes))
        End With
    End Sub

    Private Sub ParamKluc_OdParam(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Add(New SqlParameter("@Sifra_Firma", bSifra_Firma))
            .Parameters.Add(New SqlParameter("@GodMes", bGodMes))
        End With
    End Sub

    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        ' In VB, comparing a Nothing string with "" is True, so an unset year-month fails here as
        ' well. For example, bGodMes = "X" with bSifra_Firma = 0 returns False; only a non-empty
        ' year-month with a firm code of 1 or more returns True. GledajBroj does not affect the
        ' result.
        If bGodMes = "" OrElse bSifra_Firma <= 0 Then Return False
        Return True
    End Function

    Public Overloads Function Podigni(ByVal Sifra_Kup As String, ByVal Sifra_Obj As String, _
            ByVal OpcPostoi As PodigniOpcii, ByRef NasaGreska As Greski) As Boolean
        ' Sifra_Kup is written to the field untrimmed, and neither key setter runs, so no load of
        ' its own is started before the one below.
        bGodMes = Sifra_Kup
        bSifra_Firma = Konv.ObjVoInt(Sifra_Obj)

        ' The three-argument Podigni is the base class method. Its Boolean result is kept as this
        ' function's return value, and DodeliOdObj is raised before the function returns.
        Podigni = Podigni(False, OpcPostoi, NasaGreska)
        RaiseEvent DodeliOdObj()
    End Function

    ''' <summary>
    ''' Sifra_Kup is taken as the year-month and Sifra_Obj as the firm code. They are written to the
    ''' fields directly: the GodMes and Sifra_Firma setters would each start their own load.
    ''' </summary>
    Public Function Podigni1(ByVal Sifra_Kup As String, ByVal Sifra_Obj As String, _
            ByVal OpcPostoi As PodigniOpcii, ByRef NasaGreska As Greski) As Boolean
        ' This method takes the same steps as the Podigni overload above, with the same arguments
        ' and result, under a different name.
        bGodMes = Sifra_Kup
        bSifra_Firma = Konv.ObjVoInt(Sifra_Obj)

        Podigni1 = Podigni(False, OpcPostoi, NasaGreska)
        RaiseEvent DodeliOdObj()
    End Function
#End Region

#Region " Svojstva "
    ''' <summary>
    ''' Loads using the current key, with PostoiNepostoi passed as the option, then raises
    ''' DodeliOdObj whatever the result.
    ''' </summary>
    Private Function SebePodigni() As Boolean
        Dim NasaGreska As Greski

        ' Any message the load writes into NasaGreska stays inside this method; only the Boolean
        ' result leaves it.
        SebePodigni = Podigni(True, PodigniOpcii.PostoiNepostoi, NasaGreska)
        RaiseEvent DodeliOdObj()
    End Function

    Public Property GodMes() As String
        Get
            Return bGodMes
        End Get
        Set(ByVal Value As String)
            ' Value must not be Nothing because .Trim is called on it. When KompletenKluc passes,
            ' the whole record is reloaded from the database, and any unsaved field values are
            ' replaced.
            bGodMes = Value.Trim

            ' Trim turns an all-space value into "", which KompletenKluc rejects, so no load runs.
            ' A load also needs bSifra_Firma above zero. Setting GodMes first and Sifra_Firma
            ' second therefore loads once, on the second assignment.
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property

    Public Property Sifra_Firma() As Integer
        Get
            Return bSifra_Firma
        End Get
        Set(ByVal Value As Integer)
            ' The value setters skip unchanged values, but this one does not, so assigning the
            ' same firm code again reloads whenever the key is complete. For example, with bGodMes
            ' set, Sifra_Firma = 5 loads, and a second Sifra_Firma = 5 loads again.
            bSifra_Firma = Value

            ' Like GodMes, changing the firm code can reload the record and overwrite unsaved
            ' values.
            If KompletenKluc(True) Then SebePodigni()
        End Set
    End Property

    Public Property Sati_Mes() As Integer
        Get
            Return bSati_Mes
        End Get
        Set(ByVal Value As Integer)
            ' ObrabCepnat runs only on a real change, so assigning the current value has no
            ' effect.
            If Value <> bSati_Mes Then
                bSati_Mes = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Min_Plata() As Decimal
        Get
            Return bMin_Plata
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bMin_Plata Then
                bMin_Plata = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Min_Plata_PIO() As Decimal
        Get
            Return bMin_Plata_PIO
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bMin_Plata_PIO Then
                bMin_Plata_PIO = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Vred_Bod() As Decimal
        Get
            Return bVred_Bod
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bVred_Bod Then
                bVred_Bod = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Kurs_EUR() As Decimal
        Get
            Return bKurs_EUR
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bKurs_EUR Then
                bKurs_EUR = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Kurs_USD() As Decimal
        Get
            Return bKurs_USD
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bKurs_USD Then
                bKurs_USD = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Den_Ishrana() As Decimal
        Get
            Return bDen_Ishrana
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bDen_Ishrana Then
                bDen_Ishrana = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Den_Prevoz() As Decimal
        Get
            Return bDen_Prevoz
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bDen_Prevoz Then
                bDen_Prevoz = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property MesProsPlata() As Decimal
        Get
            Return bMesProsPlata
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bMesProsPlata Then
                bMesProsPlata = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Proc_PD1() As Decimal
        Get
            Return bProc_PD1
        End Get
        Set(ByVal Value As Decimal)
            ' The percentage setters from here to Proc_Komora_dr only store the value. They do not
            ' call ObrabCepnat, unlike Sati_Mes, the amount setters and the coefficient setters.
            If Value <> bProc_PD1 Then bProc_PD1 = Value
        End Set
    End Property

    Public Property Proc_PD2() As Decimal
        Get
            Return bProc_PD2
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bProc_PD2 Then bProc_PD2 = Value
        End Set
    End Property

    Public Property Proc_PD3() As Decimal
        Get
            Return bProc_PD3
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bProc_PD3 Then bProc_PD3 = Value
        End Set
    End Property

    Public Property Proc_PIO() As Decimal
        Get
            Return bProc_PIO
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bProc_PIO Then bProc_PIO = Value
        End Set
    End Property

    Public Property Proc_ZDR() As Decimal
        Get
            Return bProc_ZDR
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bProc_ZDR Then bProc_ZDR = Value
        End Set
    End Property

    Public Property Proc_Vrab() As Decimal
        Get
            Return bProc_Vrab
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bProc_Vrab Then bProc_Vrab = Value
        End Set
    End Property

    Public Property Proc_Vodost() As Decimal
        Get
            Return bProc_Vodost
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bProc_Vodost Then bProc_Vodost = Value
        End Set
    End Property

    Public Property Proc_DopolZdr() As Decimal
        Get
            Return bProc_DopolZdr
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bProc_DopolZdr Then bProc_DopolZdr = Value
        End Set
    End Property

    Public Property Proc_StopKom() As Decimal
        Get
            Return bProc_StopKom
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bProc_StopKom Then bProc_StopKom = Value
        End Set
    End Property

    Public Property Proc_Komora_dr() As Decimal
        Get
            Return bProc_Komora_dr
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bProc_Komora_dr Then bProc_Komora_dr = Value
        End Set
    End Property

    Public Property Pros_Koef() As Decimal
        Get
            Return bPros_Koef
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bPros_Koef Then
                bPros_Koef = Value
                ' Pros_Koef and Pros_Koef2 do call ObrabCepnat on a real change, like the amount
                ' fields above and unlike the percentages.
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Pros_Koef2() As Decimal
        Get
            Return bPros_Koef2
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bPros_Koef2 Then
                bPros_Koef2 = Value
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property MaxPlataPrid() As Decimal
        Get
            Return bMaxPlataPrid
        End Get
        Set(ByVal Value As Decimal)
            If Value <> bMaxPlataPrid Then
                bMaxPlataPrid = Value
                ' MaxPlataPrid also calls ObrabCepnat on a change. It is the last field in both
                ' ParamOpst and Smesti, so a new field can be appended after it in each.
                ObrabCepnat(True)
            End If
        End Set
    End Property
#End Region
End Class
