' Holds one recipient record as string fields, loads it from a data reader, turns it into
' stored-procedure parameters for insert, update, delete and load, and checks that a name and key
' are present before saving. The class works only through overrides that BazaOpstObj calls, so the
' base class decides when each runs. The key field is kept apart from the other fields: KlucReset
' and SmestiKluc handle it, while DrugoReset clears everything else. Property setters trim input
' and call ObrabCepnat(True) only when a value really changes, and DodeliOdObj is raised after a
' reset or on request.
Imports System.Data.SqlClient

Public Class BazaPrimateli
 Inherits BazaOpstObj

''' <summary>
''' Raised with no arguments from DrugoReset and DodatnoRaise, so a handler has to read the values
''' it needs back from the properties.
''' </summary>
Public Event DodeliOdObj()

'Promenlivi za sostojbi
Dim bSif_Primatel As String 
Dim bIme_Primatel As String 
Dim bIme_Primatel2 As String 
Dim bAdresa As String 
Dim bMesto As String 
Dim bSmetka As String 
Dim bDanocen As String 
Dim bPrih_Sifra As String 
Dim bUpl_Sm As String 
Dim bCel_Upl1 As String 
''' <summary>
''' Banka, Sif_Opstina, Sif_Vir, File_Nal, NacProcIspl and IsplBanka are sent to the database as
''' NULL when they are empty, while the other fields are sent as they are, including "".
''' </summary>
Dim bBanka As String
Dim bSif_Opstina As String
Dim bCel_Upl2 As String
Dim bPec_Rekap As String
Dim bSif_Vir As String
Dim bFile_Nal As String
Dim bNacProcIspl As String
Dim bIsplBanka As String 
Dim bKonto As String 

'Tugi Promenlivi
Dim tImeOpstina As String

Public Overrides Function InternoIme() As String
    Return "Primateli"
End Function

''' <summary>
''' Clears only the key; DrugoReset leaves the key alone, so a full clear needs both calls.
''' </summary>
Protected Overrides Sub KlucReset()
    bSif_Primatel = ""
End Sub

Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
    bSif_Primatel = Sifra
End Sub

''' <summary>
''' Clears every non-key field and the looked-up municipality name, then raises DodeliOdObj so
''' listeners can show the empty values. bSif_Primatel is kept.
''' </summary>
Public Overrides Sub DrugoReset()
    bIme_Primatel = ""
    bIme_Primatel2 = ""
    bAdresa = ""
    bMesto = ""
    bSmetka = ""
    bDanocen = ""
    bPrih_Sifra = ""
    bUpl_Sm = ""
    bCel_Upl1 = ""
    bBanka = ""
    bCel_Upl2 = ""
    bPec_Rekap = ""
    bBanka = ""
    bSif_Opstina = ""
    bSif_Vir = ""
    bFile_Nal = ""
    bNacProcIspl = ""
    bIsplBanka = ""
    bKonto = ""
    PrazniTugiSifri()
    RaiseEvent DodeliOdObj()
End Sub

Protected Overrides Sub DodatnoRaise()
    RaiseEvent DodeliOdObj()
End Sub

Private Sub PrazniTugiSifri()
    tImeOpstina = ""
End Sub

''' <summary>
''' Insert and update send the same parameter set and differ only in procedure name; CommandText is
''' set first because ParamOpst changes only the parameters.
''' </summary>
Protected Overrides Sub ParamNov(ByVal MojCmd As SqlCommand)
    With MojCmd
        .CommandText = "pl_ZacuvajPrimateli"
        ParamOpst(MojCmd)
    End With
End Sub

Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlCommand)
    With MojCmd
        .CommandText = "pl_IzmeniPrimateli"
        ParamOpst(MojCmd)
    End With
End Sub

''' <summary>
''' Clears the collection and then adds 19 parameters, so a command object that is reused never
''' collects duplicate names from an earlier call.
''' </summary>
Protected Sub ParamOpst(ByVal MojCmd As SqlCommand)
    With MojCmd
        .Parameters.Clear()
        .Parameters.Add(New SqlParameter("@Sif_Primatel", bSif_Primatel))
        .Parameters.Add(New SqlParameter("@Ime_Primatel", bIme_Primatel))
        .Parameters.Add(New SqlParameter("@Ime_Primatel2", bIme_Primatel2))
        .Parameters.Add(New SqlParameter("@Adresa", bAdresa))
        .Parameters.Add(New SqlParameter("@Mesto", bMesto))
        .Parameters.Add(New SqlParameter("@Smetka", bSmetka))
        .Parameters.Add(New SqlParameter("@Danocen", bDanocen))
        .Parameters.Add(New SqlParameter("@Prih_Sifra", bPrih_Sifra))
        .Parameters.Add(New SqlParameter("@Upl_Sm", bUpl_Sm))
        .Parameters.Add(New SqlParameter("@Cel_Upl1", bCel_Upl1))
        ' Example: bBanka = "" is sent as DBNull.Value, while bBanka = "X" is sent as "X". Konto,
        ' by contrast, sends "" unchanged.
        .Parameters.Add(New SqlParameter("@Banka", IIf(bBanka = "", DBNull.Value, bBanka)))
        .Parameters.Add(New SqlParameter("@Sif_Opstina", IIf(bSif_Opstina = "", DBNull.Value, bSif_Opstina)))
        .Parameters.Add(New SqlParameter("@Pec_Rekap", bPec_Rekap))
        .Parameters.Add(New SqlParameter("@Cel_Upl2", bCel_Upl2))
        .Parameters.Add(New SqlParameter("@Sif_Vir", IIf(bSif_Vir = "", DBNull.Value, bSif_Vir)))
        .Parameters.Add(New SqlParameter("@File_Nal", IIf(bFile_Nal = "", DBNull.Value, bFile_Nal)))
        .Parameters.Add(New SqlParameter("@NacProcIspl", IIf(bNacProcIspl = "", DBNull.Value, bNacProcIspl)))
        .Parameters.Add(New SqlParameter("@IsplBanka", IIf(bIsplBanka = "", DBNull.Value, bIsplBanka)))
        .Parameters.Add(New SqlParameter("@Konto", bKonto))
    End With
End Sub

''' <summary>
''' Deletion goes through a generic procedure that takes the key and the table name, not through a
''' procedure for this table.
''' </summary>
Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlCommand)
    With MojCmd
        .CommandText = "pl_BrisiMatic"
        .Parameters.Add(New SqlParameter("@Sifra", bSif_Primatel))
        .Parameters.Add(New SqlParameter("@Tabela", "Primateli"))
    End With
End Sub

''' <summary>
''' Fails at once with "Nedefiniran" when the state is undefined; otherwise the name is checked
''' before the key, and only the first gap is reported. Example: with both empty, the message holds
''' only the missing-name text after the two prefix strings. cnTek is not read here.
''' </summary>
Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlConnection) As Boolean
    Dim Greska As Boolean = False
    Dim GreskaOpis As String
    Dim sPoraka1 As String = modPrv.resTek.GetString("nevneseno")
    Dim sPoraka2 As String = modPrv.resTek.GetString("pole")
    GreskaOpis = ""

    If eSostojba = SostDataObj.Nedefiniran Then
        NasaGreska.Poraka = "Nedefiniran"
        VoRed = False
        Exit Function
    End If

    If bIme_Primatel = "" Then
        GreskaOpis = modPrv.resTek.GetString("m-imeprim") 'Vnesi Ime na Primatel
        Greska = True
    ElseIf bSif_Primatel = "" Then
        GreskaOpis = modPrv.resTek.GetString("m-sifprim")
        Greska = True
    End If

    ' Greska and GreskaOpis are always set together in the branches above, so either one alone
    ' signals the failure.
    If (GreskaOpis <> "") Or Greska Then
        NasaGreska.Poraka = sPoraka1 & sPoraka2 & GreskaOpis
        Return False
    Else
        Return True
    End If
End Function

''' <summary>
''' DaliSifra decides whether the key is overwritten from the row, so the other fields can be
''' refreshed without touching the current key. Convert.ToString turns DBNull into "" before Trim.
''' If a column read throws, the message box shows the error and the method returns normally, with
''' the fields before the failing column updated and the ones after it left as they were.
''' </summary>
Protected Overrides Sub Smesti(ByVal sqlRead As SqlDataReader, ByVal DaliSifra As Boolean)
    Try
        If DaliSifra Then bSif_Primatel = Convert.ToString(sqlRead.Item("Sif_Primatel")).Trim
        bIme_Primatel = Convert.ToString(sqlRead.Item("Ime_Primatel")).Trim
        bIme_Primatel2 = Convert.ToString(sqlRead.Item("Ime_Primatel2")).Trim
        bAdresa = Convert.ToString(sqlRead.Item("Adresa")).Trim
        bMesto = Convert.ToString(sqlRead.Item("Mesto")).Trim
        bSmetka = Convert.ToString(sqlRead.Item("Smetka")).Trim
        bDanocen = Convert.ToString(sqlRead.Item("Danocen")).Trim
        bPrih_Sifra = Convert.ToString(sqlRead.Item("Prih_Sifra")).Trim
        bUpl_Sm = Convert.ToString(sqlRead.Item("Upl_Sm")).Trim
        bCel_Upl1 = Convert.ToString(sqlRead.Item("Cel_Upl1")).Trim
        bBanka = Convert.ToString(sqlRead.Item("Banka")).Trim
        bSif_Opstina = Convert.ToString(sqlRead.Item("Sif_Opstina")).Trim
        bCel_Upl2 = Convert.ToString(sqlRead.Item("Cel_Upl2")).Trim
        bPec_Rekap = Convert.ToString(sqlRead.Item("Pec_Rekap")).Trim

        ' The else branch clears the looked-up name so that a value from an earlier load does not
        ' stay after a load without the lookup.
        If ImeBridanoSifra = True Then
            tImeOpstina = Convert.ToString(sqlRead.Item("Ime_Opstina")).Trim
        Else
            PrazniTugiSifri()
        End If
        ' The last five columns go through Konv.ObjVoStr rather than Convert.ToString; the result
        ' is trimmed in the same way.
        bSif_Vir = Konv.ObjVoStr(sqlRead.Item("Sif_Vir")).Trim
        bFile_Nal = Konv.ObjVoStr(sqlRead.Item("File_Nal")).Trim
        bNacProcIspl = Konv.ObjVoStr(sqlRead.Item("NacProcIspl")).Trim
        bIsplBanka = Konv.ObjVoStr(sqlRead.Item("IsplBanka")).Trim
        bKonto = Konv.ObjVoStr(sqlRead.Item("Konto")).Trim
    Catch ex As Exception
        MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
    End Try
End Sub

''' <summary>
''' When ImeBridanoSifra is set, the extra "D" parameter is added. Smesti then reads the Ime_Opstina
''' column, so these two checks must stay in step.
''' </summary>
Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlCommand, ByRef pSif_Primatel As String)
    With MojCmd
        .CommandText = "pl_PodigniMatic"
        ' The key comes from the argument, not from bSif_Primatel, so the record to load is chosen
        ' by the caller; the key field changes only later, when Smesti runs with DaliSifra set.
        .Parameters.Clear()
        .Parameters.Add(New SqlParameter("@Sifra", pSif_Primatel))
        .Parameters.Add(New SqlParameter("@Tabela", "Primateli"))
        If ImeBridanoSifra Then .Parameters.Add(New SqlParameter("@ImeBridanoSifra", "D"))
    End With
End Sub

''' <summary>
''' Read-only; the key is set only through SmestiKluc or through Smesti with DaliSifra set.
''' </summary>
ReadOnly Property Sif_Primatel() As String
    Get
        Sif_Primatel = bSif_Primatel
    End Get
End Property

''' <summary>
''' Every setter below follows the same pattern: trim, compare with the stored value, and only on a
''' real change store it and call ObrabCepnat(True). Example: with "Ana" stored, assigning "  Ana "
''' trims to "Ana", so nothing is stored and ObrabCepnat is not called. Trim turns Nothing into "".
''' </summary>
Public Property Ime_Primatel() As String
    Get
        Ime_Primatel = bIme_Primatel
    End Get
    Set(ByVal pValue As String)
        Dim pVal As String = Trim(pValue)
        If Not pVal = bIme_Primatel Then
            bIme_Primatel = pVal
            ObrabCepnat(True)
        End If
    End Set
End Property

Public Property Ime_Primatel2() As String
    Get
        Ime_Primatel2 = bIme_Primatel2
    End Get
    Set(ByVal pValue As String)
        Dim pVal As String = Trim(pValue)
        If Not pVal = bIme_Primatel2 Then
            bIme_Primatel2 = pVal
            ObrabCepnat(True)
        End If
    End Set
End Property

Public Property Adresa() As String
    Get
        Adresa = bAdresa
    End Get
    Set(ByVal pValue As String)
        Dim pVal As String = Trim(pValue)
        If Not pVal = bAdresa Then
            bAdresa = pVal
            ObrabCepnat(True)
        End If
    End Set
End Property

Public Property Mesto() As String
    Get
        Mesto = bMesto
    End Get
    Set(ByVal pValue As String)
        Dim pVal As String = Trim(pValue)
        If Not pVal = bMesto Then
            bMesto = pVal
            ObrabCepnat(True)
        End If
    End Set
End Property

Public Property Smetka() As String
    Get
        Smetka = bSmetka
    End Get
    Set(ByVal pValue As String)
        Dim pVal As String = Trim(pValue)
        If Not pVal = bSmetka Then
            bSmetka = pVal
            ObrabCepnat(True)
        End If
    End Set
End Property

Public Property Danocen() As String
    Get
        Danocen = bDanocen
    End Get
    Set(ByVal pValue As String)
        Dim pVal As String = Trim(pValue)
        If Not pVal = bDanocen Then
            bDanocen = pVal
            ObrabCepnat(True)
        End If
    End Set
End Property

Public Property Prih_Sifra() As String
    Get
        Prih_Sifra = bPrih_Sifra
    End Get
    Set(ByVal pValue As String)
        Dim pVal As String = Trim(pValue)
        If Not pVal = bPrih_Sifra Then
            bPrih_Sifra = pVal
            ObrabCepnat(True)
        End If
    End Set
End Property

Public Property Upl_Sm() As String
    Get
        Upl_Sm = bUpl_Sm
    End Get
    Set(ByVal pValue As String)
        Dim pVal As String = Trim(pValue)
        If Not pVal = bUpl_Sm Then
            bUpl_Sm = pVal
            ObrabCepnat(True)
        End If
    End Set
End Property

Public Property Cel_Upl1() As String
    Get
        Cel_Upl1 = bCel_Upl1
    End Get
    Set(ByVal pValue As String)
        Dim pVal As String = Trim(pValue)
        If Not pVal = bCel_Upl1 Then
            bCel_Upl1 = pVal
            ObrabCepnat(True)
        End If
    End Set
End Property

''' <summary>
''' An empty value is kept here as "" and becomes NULL only when ParamOpst builds the parameters.
''' </summary>
Public Property Banka() As String
    Get
        Banka = bBanka
    End Get
    Set(ByVal pValue As String)
        Dim pVal As String = Trim(pValue)
        If Not pVal = bBanka Then
            bBanka = pVal
            ObrabCepnat(True)
        End If
    End Set
End Property

''' <summary>
''' Same rule as Banka: an empty code is sent as NULL.
''' </summary>
Public Property Sif_Opstina() As String
    Get
        Sif_Opstina = bSif_Opstina
    End Get
    Set(ByVal pValue As String)
        Dim pVal As String = Trim(pValue)
        If Not pVal = bSif_Opstina Then
            bSif_Opstina = pVal
            ObrabCepnat(True)
        End If
    End Set
End Property

Public Property Cel_Upl2() As String
    Get
        Cel_Upl2 = bCel_Upl2
    End Get
    Set(ByVal pValue As String)
        Dim pVal As String = Trim(pValue)
        If Not pVal = bCel_Upl2 Then
            bCel_Upl2 = pVal
            ObrabCepnat(True)
        End If
    End Set
End Property

Public Property Pec_Rekap() As String
    Get
        Pec_Rekap = bPec_Rekap
    End Get
    Set(ByVal pValue As String)
        Dim pVal As String = Trim(pValue)
        If Not pVal = bPec_Rekap Then
            bPec_Rekap = pVal
            ObrabCepnat(True)
        End If
    End Set
End Property

''' <summary>
''' Sif_Vir, File_Nal, NacProcIspl and IsplBanka also map "" to NULL on save, and on load they are
''' read through Konv.ObjVoStr.
''' </summary>
Public Property Sif_Vir() As String
    Get
        Sif_Vir = bSif_Vir
    End Get
    Set(ByVal pValue As String)
        Dim pVal As String = Trim(pValue)
        If Not pVal = bSif_Vir Then
            bSif_Vir = pVal
            ObrabCepnat(True)
        End If
    End Set
End Property

Public Property File_Nal() As String
    Get
        File_Nal = bFile_Nal
    End Get
    Set(ByVal pValue As String)
        Dim pVal As String = Trim(pValue)
        If Not pVal = bFile_Nal Then
            bFile_Nal = pVal
            ObrabCepnat(True)
        End If
    End Set
End Property

Public Property NacProcIspl() As String
    Get
        NacProcIspl = bNacProcIspl
    End Get
    Set(ByVal pValue As String)
        Dim pVal As String = Trim(pValue)
        If Not pVal = bNacProcIspl Then
            bNacProcIspl = pVal
            ObrabCepnat(True)
        End If
    End Set
End Property

Public Property IsplBanka() As String
    Get
        IsplBanka = bIsplBanka
    End Get
    Set(ByVal pValue As String)
        Dim pVal As String = Trim(pValue)
        If Not pVal = bIsplBanka Then
            bIsplBanka = pVal
            ObrabCepnat(True)
        End If
    End Set
End Property

''' <summary>
''' Unlike the fields above, an empty Konto is saved as "" and not as NULL.
''' </summary>
Public Property Konto() As String
    Get
        Konto = bKonto
    End Get
    Set(ByVal pValue As String)
        Dim pVal As String = Trim(pValue)
        If Not pVal = bKonto Then
            bKonto = pVal
            ObrabCepnat(True)
        End If
    End Set
End Property

''' <summary>
''' Filled only when the record was loaded with ImeBridanoSifra set. Otherwise it is "".
''' </summary>
ReadOnly Property ImeOpstina() As String
    Get
        ImeOpstina = tImeOpstina
    End Get
End Property

End Class
