' Looks up an article code for a scanned barcode with the stored procedure pl_RabKod.
' ProvDaliMozeBar is a separate gate that tells which code lists may take barcode input.
' NajdiSifraOdBar returns an article code, or an empty string when there is no match or the
' procedure reports an error.
Option Strict On

Imports System.Data
Imports System.Data.SqlClient
Public Class BarKod


    ''' <summary>
    ''' Only the list names "Katart", "KartKor" and "Rabotnik" allow barcode lookup; any other name,
    ''' matched case-sensitively, gives False.
    ''' </summary>
    Public Shared Function ProvDaliMozeBar(ByVal KojSifr As String) As Boolean
        ProvDaliMozeBar = True
        Select Case KojSifr
            Case "Katart", "KartKor", "Rabotnik"
                ProvDaliMozeBar = True
            Case Else
                ProvDaliMozeBar = False
        End Select
    End Function


    Public Shared Function NajdiSifraOdBar(ByVal ZaBarKod As String) As String
        Dim sSQL As String = ""
        Dim cmd As SqlCommand = New SqlCommand()

        Dim daliImaSifra() As String
        Dim societkaSifra() As String
        Dim BrNajdeni As Integer

        Dim r As SqlDataReader
        Dim sifra As String = ""
        Dim imeArt As String

        Dim sTrimBarKod As String = ZaBarKod.Trim

        ' An input that is empty or only whitespace returns an empty string without querying the
        ' database.
        NajdiSifraOdBar = ""
        If sTrimBarKod = "" Then
            Exit Function
        End If

        BrNajdeni = -1
        Try

            sSQL = "pl_RabKod"   'posebno storedprocedure
            With cmd
                .CommandType = CommandType.StoredProcedure
                .CommandText = sSQL
                .Connection = cn
                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@Nom", sTrimBarKod))

                .Parameters.Add(New SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                ' The procedure's return value is declared as @Greska, and it is read only after
                ' the reader has been closed, because SqlClient fills return values at that point.
                r = cmd.ExecuteReader()

                    While r.Read
                        If r.Item("sifra_art") IsNot DBNull.Value Then
                            sifra = Convert.ToString(r.Item("sifra_art"))
                            imeArt = Convert.ToString(r.Item("imeart"))
                            ' Each row with a non-null sifra_art overwrites sifra, so the last
                            ' such row wins. For example, rows with codes "A" and then "B" leave
                            ' BrNajdeni at 1 and return "B", while both codes and names are kept
                            ' in the arrays.
                            BrNajdeni = BrNajdeni + 1
                            If BrNajdeni = 0 Then
                                ReDim societkaSifra(BrNajdeni)
                                ReDim daliImaSifra(BrNajdeni)
                            Else
                                ReDim Preserve societkaSifra(BrNajdeni)
                                ReDim Preserve daliImaSifra(BrNajdeni)
                            End If

                            daliImaSifra(BrNajdeni) = sifra
                            societkaSifra(BrNajdeni) = imeArt
                        End If
                    End While
                r.Close()

                ' A non-zero return value from the procedure discards any code that was found, so
                ' the function returns an empty string.
                If Convert.ToInt64(.Parameters("@Greska").Value) <> 0 Then
                    sifra = ""
                End If

                If BrNajdeni > 0 Then
                End If

            End With
        Catch ex As Exception
            If r IsNot Nothing AndAlso Not r.IsClosed Then
                r.Close()
            End If
        End Try

        Return sifra

    End Function

End Class
