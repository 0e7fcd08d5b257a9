' Holds the whole set of StrAvtKont rows as one object with no key. PodigniDodatno reads every row
' from pl_PodigniAvtKont into bStavki. The main save commands carry an empty parameter list;
' DodatnoNov and DodatnoIzm write the rows by running pl_BrisiAvtKont, then pl_ZacuvajAvtKont once
' per row that has an account. Editors change rows through Stavki, whose setter copies the new
' array and calls ObrabCepnat(True) for each difference. Loads and resets raise DodeliOdObj.
Option Strict On
Option Explicit On 
Imports System.Data.SqlClient

Public Class BazaAvtKont
    Inherits BazaOpstObj

    ' Настани
    Public Event DodeliOdObj()
    Public Event SmenetBroj()

    ' Податоци
    Public Structure StrAvtKont
        Public Kto_anal As String
        Public ImeKto_Anal As String
        Public KojIznos As String
        Public Sif_GrupaZarab As String
        Public DP As String
        Public Sifra_Oe As String
        Public ImeOrg As String
        Public Sif_Opstina As String
        Public Ime_Opstina As String
        Public DaliOrg As String
    End Structure
    ''' <summary>
    ''' Holds exactly one element per loaded row after PodigniDodatno and an empty array after
    ''' DrugoReset. It can be Nothing if Stavki is set to Nothing.
    ''' </summary>
    Private bStavki() As StrAvtKont

    Public Overrides Function InternoIme() As String
        Return "AvtKont"
    End Function

    ' Инаку, функции за работа
    Protected Overrides Sub KlucReset()
    End Sub
    ''' <summary>
    ''' There is no key, so the key reset and key storing do nothing and KompletenKluc always
    ''' returns True.
    ''' </summary>
    Protected Overrides Sub SmestiKluc(ByVal Sifra As Integer)
    End Sub
    Public Overrides Sub DrugoReset()
        bStavki = New StrAvtKont() {}
        RaiseEvent DodeliOdObj()
    End Sub

    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    Public Sub ForsCepnat()
        ObrabCepnat(True)
    End Sub

    ''' <summary>
    ''' New and changed records use the same command with no parameters; DodatnoNov and DodatnoIzm
    ''' write the rows themselves.
    ''' </summary>
    Protected Overrides Sub ParamNov(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajNisto"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajNisto"
            ParamOpst(MojCmd)
        End With
    End Sub
    Protected Sub ParamOpst(ByVal MojCmd As SqlCommand)
        With MojCmd
            .Parameters.Clear()
        End With
    End Sub
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiAvtKont"
        End With
    End Sub
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlConnection) As Boolean
        Dim msgNev As String = resTek.GetStrRob("nevneseno")
        Dim msgPole As String = resTek.GetStrRob("pole")
        Dim msgChk As String

        msgChk = ""
        ' Only the state is checked; the rows themselves are not validated.
        If eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        If msgChk <> "" Then
            NasaGreska.Poraka = msgNev & msgPole & msgChk
            Return False
        End If
        Return True
    End Function
    Protected Overrides Sub Smesti(ByVal sqlRead As SqlDataReader, ByVal DaliSifra As Boolean)
        ' Локална промелива
        Dim i As Integer = -1

        ' Row data is read in PodigniDodatno, not here.
        Try

        Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException().ToString)
        End Try
    End Sub
    Protected Overrides Sub PodigniDodatno(ByVal cnTek As SqlConnection)


        ' Локални промеливи
        Dim i As Integer, cap As Integer
        Dim sqlRead As SqlDataReader
        Dim cmdVrati As New SqlClient.SqlCommand

        ' Подготовка за бланкирање на веќе вчитани податоци
        i = -1                         ' Редица за читање на податок (0 на бази)
        ' ReDim bStavki(100) gives 101 slots, 0 to 100. At the 102nd row i reaches 101, which
        ' exceeds cap, so cap becomes 200. After 250 rows i is 249, and the trim leaves exactly
        ' 250 elements. With no rows i stays -1, so the trim leaves an empty array, UBound is -1
        ' and DodatnoNov writes nothing.
        cap = 100                      ' Почетен капацитет на стек
        ReDim bStavki(cap)             ' Нов прораз

        With cmdVrati
            .Connection = cnTek         ' Конекција
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_PodigniAvtKont"
        End With
        ' cnTek must already be open, since ExecuteReader needs an open connection.
        sqlRead = cmdVrati.ExecuteReader()

        ' Читање на податоци
        Do While sqlRead.Read()
            i = i + 1
            If i > cap Then                   ' Проширувавме стек?
                cap += 100                    ' Да, зголеми го капацитетот
                ReDim Preserve bStavki(cap)   ' Изврши го проширувањето на стекот
            End If
            With bStavki(i)
                .Kto_anal = Konv.ObjVoStr(sqlRead.Item("Kto_Anal"))
                .ImeKto_Anal = Konv.ObjVoStr(sqlRead.Item("ImeAnal"))
                .KojIznos = Konv.ObjVoStr(sqlRead.Item("KojIznos"))
                .Sif_GrupaZarab = Konv.ObjVoStr(sqlRead.Item("Sif_GrupaZarab"))
                .Sifra_Oe = Konv.ObjVoStr(sqlRead.Item("Sifra_Oe"))
                .ImeOrg = Konv.ObjVoStr(sqlRead.Item("ImeOrg"))
                .Sif_Opstina = Konv.ObjVoStr(sqlRead.Item("Sif_Opstina"))
                .Ime_Opstina = Konv.ObjVoStr(sqlRead.Item("Ime_Opstina"))
                .DP = Konv.ObjVoStr(sqlRead.Item("DP"))
                .DaliOrg = Konv.ObjVoStr(sqlRead.Item("DaliOrg"))
            End With
        Loop

        ReDim Preserve bStavki(i)   'Стави го точниот број на стрки
        sqlRead.Close()             ' Ослободи ги ресурсите

    End Sub

    Protected Overrides Sub ParamPodigni(ByVal MojCmd As System.Data.SqlClient.SqlCommand, ByVal SebePodigni As Boolean)
        With MojCmd
            .CommandText = "pl_PodigniAvtKont"
        End With
    End Sub
    Protected Overrides Function DodatnoNov(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        ' Зачувај ги стапките
        Dim i As Integer
        With MojCmd
            For i = 0 To UBound(bStavki)
                ' Rows with an empty Kto_anal are skipped. Sif_GrupaZarab, Sif_Opstina and
                ' Sifra_Oe go as NULL when blank or whitespace and are trimmed otherwise.
                ' Kto_Anal, KojIznos and DP are sent untrimmed, and the four name fields and
                ' DaliOrg are not sent at all.
                If bStavki(i).Kto_anal <> "" Then
                    ' Поставувања
                    .CommandText = "pl_ZacuvajAvtKont"
                    .Parameters.Clear()

                    ' Параметри
                    .Parameters.Add(New SqlParameter("@Kto_Anal", bStavki(i).Kto_anal))
                    .Parameters.Add(New SqlParameter("@KojIznos", bStavki(i).KojIznos))
                    .Parameters.Add(New SqlParameter("@Sif_GrupaZarab", IIf(Trim(bStavki(i).Sif_GrupaZarab) = "", DBNull.Value, Trim(bStavki(i).Sif_GrupaZarab))))
                    .Parameters.Add(New SqlParameter("@Sif_Opstina", IIf(Trim(bStavki(i).Sif_Opstina) = "", DBNull.Value, Trim(bStavki(i).Sif_Opstina))))
                    .Parameters.Add(New SqlParameter("@DP", bStavki(i).DP))
                    .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(Trim(bStavki(i).Sifra_Oe) = "", DBNull.Value, Trim(bStavki(i).Sifra_Oe))))

                    ' Изврши ја
                    .ExecuteNonQuery()
                End If
            Next
        End With

        ' Returns True whenever the loop completes; a database error surfaces as an exception from
        ' ExecuteNonQuery instead.
        Return True
    End Function
    Protected Overrides Function DodatnoIzm(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        ' The delete runs before the insert, and both return values are ignored.
        DodatnoBrisi(MojCmd)
        DodatnoNov(MojCmd)
        Return True
    End Function
    Protected Overrides Function DodatnoBrisi(ByVal MojCmd As SqlClient.SqlCommand) As Boolean
        With MojCmd
            .CommandText = "pl_BrisiAvtKont"
            .Parameters.Clear()
            ' Runs with an empty parameter list.
            .ExecuteNonQuery()
        End With
        Return True
    End Function
    Public Overrides Function KompletenKluc(ByVal GledajBroj As Boolean) As Boolean
        Return True
    End Function
    ' Property Procedures
    Public Overloads Function Podigni(ByVal OpcPostoi As PodigniOpcii, ByRef NasaGreska As Greski) As Boolean
        ' Промена во сифра или код
        Podigni = Podigni(False, OpcPostoi, NasaGreska)

        ' Јави го настанот
        RaiseEvent DodeliOdObj()
    End Function
    ''' <summary>
    ''' Loads with PostoiNepostoi and discards the error details in the local NasaGreska.
    ''' DodeliOdObj is raised whether the load succeeded or not.
    ''' </summary>
    Public Function SebePodigni() As Boolean
        Dim NasaGreska As Greski

        ' Промена во сифра или код
        SebePodigni = Podigni(True, PodigniOpcii.PostoiNepostoi, NasaGreska)

        ' Јави го настанот
        RaiseEvent DodeliOdObj()
    End Function
    Public Property Stavki() As StrAvtKont()
        Get
            Return bStavki
        End Get
        Set(ByVal Value() As StrAvtKont)
            If Value Is Nothing Then
                bStavki = Nothing
            Else
                Dim j As Integer ' Бројачки 
                ' An empty Value gives nH = -1, an empty LokStav and no loop passes. The setter
                ' keeps its own copy, but the getter returns bStavki itself, so edits made to a
                ' returned array skip ObrabCepnat.
                Dim nH As Integer = UBound(Value)
                ' Локални променливи
                Dim LokStav(nH) As StrAvtKont
                Array.Copy(Value, LokStav, nH + 1)

                ' Валидираме дека низите имаат ист ранг
                If bStavki Is Nothing OrElse LokStav.Length <> bStavki.Length Then
                    ' Потребно е да се зголеми рангот на низата
                    If bStavki IsNot Nothing Then ObrabCepnat(True)
                    ' ReDim without Preserve blanks every row, so each incoming row that has any
                    ' field set then differs and calls ObrabCepnat again. Replacing 3 rows with 5
                    ' gives one call for the size change plus up to 5 in the loop.
                    ReDim bStavki(nH)
                End If

                ' Провери дали имало промена
                For j = 0 To nH
                    Dim bStav As StrAvtKont = LokStav(j)
                    ' Structure Equals compares all ten fields, strings by value, so a row counts
                    ' as changed even when only a field that is never saved, such as ImeOrg,
                    ' differs.
                    If Not bStav.Equals(Me.bStavki(j)) Then
                        Me.bStavki(j) = bStav  ' Депоинтерскираме тука!
                        ObrabCepnat(True)
                    End If
                Next

            End If

        End Set

    End Property
End Class
