' Exports the first table of a DataSet to tab-separated text files. The StaviVoTxt overloads
' either fill a DataSet from a SqlCommand or take one directly, then write every column of every
' row, optionally under a caption line and with decimals reformatted to a chosen separator.
' BBilSkraten first runs GrupBBil twice to insert subtotal rows, tagged "P3" for three-character
' account prefixes and "P1" for one-character prefixes, and then writes a fixed layout; NarSkraten
' writes code, name and quantity. Each writer creates or overwrites its file, reports failures
' with a message box instead of throwing, and closes the writer only if it was opened.
Imports System.IO
Public Class SrvTxt
    Public Shared DefFolder As String = "c:\izvestai"
    ''' <summary>
    ''' Signature shared by BBilSkraten and NarSkraten, so either one can be bound to it.
    ''' </summary>
    Delegate Sub SpecStaviVoTxt(ByVal dsTek As DataSet, ByVal ImeNaFile As String, ByVal OpcParam As String, ByVal IdSumi() As String)


    ''' <summary>
    ''' Builds one subtotal row: xxxsum12 gets the tag, the group column gets the prefix, and each
    ''' sum column gets its running total, skipping any column that rejects its value. The row is
    ''' inserted at wIndex, and both wIndex and wKolku advance by one, so the caller's loop steps
    ''' past the new row and still reaches the real end of the table.
    ''' </summary>
    Private Shared Sub DodajSubTotal(ByVal wImeGrupa As String, ByVal wDolz As Integer, ByVal Tabela As DataTable, ByVal wBeseGrupa As String, ByVal IdSumi() As String, ByVal TekSumaSub() As Decimal, ByRef wIndex As Integer, ByRef wKolku As Integer, ByVal DaliPrazenRed As Boolean, ByVal IdPodgrupa As String)
        Dim redica As DataRow
        redica = Tabela.NewRow
        redica("xxxsum12") = IdPodgrupa 'za da znaeme deka se radi za osf ovaa redica
        PrikaziGrupa(wBeseGrupa, wImeGrupa, redica)
        Dim iZaU As Integer
        Dim v As Integer
        iZaU = UBound(IdSumi)
        For v = 0 To iZaU
            Try
                redica(IdSumi(v)) = TekSumaSub(v)
            Catch ex As Exception

            End Try
        Next

        Tabela.Rows.InsertAt(redica, wIndex)
        Tabela.AcceptChanges()
        wKolku = wKolku + 1 : wIndex = wIndex + 1
    End Sub

    Private Shared Sub PrikaziGrupa(ByVal wBeseGrupa As String, ByVal wImeGrupa As String, ByVal TekRedica As DataRow)
        TekRedica(wImeGrupa) = wBeseGrupa
    End Sub


    ''' <summary>
    ''' A row belongs to the current group when its trimmed group value starts with the stored
    ''' prefix, and values shorter than wDolz never match. With the initial empty prefix nothing
    ''' matches for a positive wDolz, so the first counted row always opens a group. Example with
    ''' wDolz 3: prefix "123" matches "12345" but not "12".
    ''' </summary>
    Private Shared Function IstaEGrupata(ByVal wBeseGrupa As String, ByVal wImeGrupa As String, ByVal wDolz As Integer, ByVal TekRedica As DataRow) As Boolean
        Dim s As String = TekRedica(wImeGrupa).ToString.Trim
        If s.Length < wDolz Then
            Return False
        End If
        If s.Substring(0, wDolz) <> wBeseGrupa Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Stores the first wDolz characters as the new prefix, or the whole value when it is shorter.
    ''' Such a short prefix never satisfies IstaEGrupata, so each short-coded row opens a group of
    ''' its own.
    ''' </summary>
    Private Shared Sub PamtiNovaGrupa(ByRef wNovaGrupa As String, ByVal wImeGrupa As String, ByVal wDolz As Integer, ByVal TekRedica As DataRow)
        Dim s As String = TekRedica(wImeGrupa).ToString.Trim
        If s.Length < wDolz Then
            wNovaGrupa = s
            Exit Sub
        End If
        wNovaGrupa = s.Substring(0, wDolz)
    End Sub

    ''' <summary>
    ''' Inserts a subtotal row after each group of rows sharing the first wDolz characters of their
    ''' account code: before the first row of the next group, and one more at the end. Rows already
    ''' marked with "P" in xxxsum12 come from an earlier pass and are skipped, so they are neither
    ''' summed nor start a group.
    ''' </summary>
    Private Shared Sub GrupBBil(ByVal Tabela As DataTable, ByVal wDolz As Integer, ByVal acIdSumi() As String, ByVal IdPodgrupa As String)
        Dim i As Integer
        If acIdSumi Is Nothing Then Exit Sub
        If UBound(acIdSumi) < 0 Then Exit Sub

        Dim wImeGrupa As String = "kto_anal"
        Dim wBeseGrupa As String = ""
        Dim ImaGrupa As Boolean = False
        Dim ii, itemZaU As Integer
        Dim TekSuma() As Decimal
        itemZaU = UBound(acIdSumi)
        ReDim TekSuma(itemZaU)
        Call IzvPreglOpst.NulSum(TekSuma)
        Dim vr As Decimal
        ' Live row count; DodajSubTotal raises it on each insertion, so the loop bound follows the
        ' growing table.
        Dim wKolku As Integer = Tabela.Rows.Count
        i = 0
        Do While i <= wKolku - 1
            ' Rows tagged "P" are earlier subtotals. In the "P1" pass this keeps the "P3" rows out
            ' of both grouping and sums, so detail rows are counted only once.
            If Not Tabela.Rows(i)("xxxsum12").ToString.StartsWith("P") Then
                If Not IstaEGrupata(wBeseGrupa, wImeGrupa, wDolz, Tabela.Rows(i)) Then
                    'dodadi subTot
                    If ImaGrupa Then
                        ' The subtotal is inserted before the totals are reset because the new row
                        ' copies TekSuma. Since i is passed ByRef, it moves onto the current row,
                        ' which is then summed into the new group.
                        DodajSubTotal(wImeGrupa, wDolz, Tabela, wBeseGrupa, acIdSumi, TekSuma, i, _
                        wKolku, True, IdPodgrupa)
                    End If
                    Call IzvPreglOpst.NulSum(TekSuma)
                    PamtiNovaGrupa(wBeseGrupa, wImeGrupa, wDolz, Tabela.Rows(i))
                    ImaGrupa = True
                End If

                With Tabela.Rows(i)
                    For ii = 0 To itemZaU
                        Try
                            ' A value that fails conversion, or a missing column, is skipped
                            ' instead of stopping the pass.
                            vr = Konv.ObjVoDec(.Item(acIdSumi(ii)))
                            TekSuma(ii) += vr
                        Catch ex As Exception

                        End Try
                    Next
                End With
            End If

            i = i + 1
        Loop


        ' Appends the closing subtotal for the last group. It is added even when no row was
        ' counted, and then carries an empty prefix and zero sums.
        DodajSubTotal(wImeGrupa, wDolz, Tabela, wBeseGrupa, acIdSumi, TekSuma, i, wKolku, True, IdPodgrupa)
    End Sub
    ''' <summary>
    ''' Trace of the two passes: rows 12301, 12302, 12401 become 12301, 12302, P3 "123", 12401, P3
    ''' "124", and the "P1" pass then appends one P1 "1" that sums only the three detail rows. The
    ''' DataSet's table is modified in place and must hold the Poc_, Tek_ and Vk_ Dolzi/Pobaruva
    ''' columns, Sifra_Oe, Kto_Anal, ImeAnal, ImeOrg and xxxsum12.
    ''' </summary>
    Public Shared Sub BBilSkraten(ByVal dsTek As DataSet, ByVal ImeNaFile As String, ByVal wOpcParam As String, ByVal acIdSumi() As String)
        Dim file As System.IO.StreamWriter
        GrupBBil(dsTek.Tables(0), 3, acIdSumi, "P3")
        GrupBBil(dsTek.Tables(0), 1, acIdSumi, "P1")
        Dim AllOK As Boolean = False, s13 As String, s10 As String
        Try
            file = System.IO.File.CreateText(ImeNaFile)
            AllOK = True

            Dim Tabela As DataTable = dsTek.Tables(0), i As Integer, k As Integer
            Dim lSifraOE As String, lIme As String, LenS13 As Integer, sia As Decimal, spa As Decimal, tznaka As String
            Dim wKolKolona As Integer, wKolVrska As Integer
            Dim sw As String
            Dim tsa As Decimal, tsp As Decimal, vsa As Decimal, vsp As Decimal, sal As Decimal, TekIme As String, DaliKolic As Boolean
            wKolKolona = Tabela.Rows.Count
            wKolVrska = Tabela.Columns.Count
            sw = "Konto"
            sw = sw + vbTab + "Ime"
            sw = sw + vbTab + "Pocetna sostojba"
            sw = sw + vbTab + "Tek.promet dolzi"
            sw = sw + vbTab + "Tek.promet pobaruva"
            sw = sw + vbTab + "Vk.promet dolzi"
            sw = sw + vbTab + "Vk.promet pobaruva"
            sw = sw + vbTab + "Saldo"

            file.WriteLine(sw)
            file.WriteLine()

            For i = 0 To wKolKolona - 1
                ' Opening balance is debit minus credit; sal below applies the same rule to the
                ' cumulative totals.
                sia = Konv.ObjVoDec(Tabela.Rows(i)("Poc_Dolzi")) - Konv.ObjVoDec(Tabela.Rows(i)("Poc_Pobaruva"))
                tsa = Konv.ObjVoDec(Tabela.Rows(i)("Tek_Dolzi"))
                tsp = Konv.ObjVoDec(Tabela.Rows(i)("Tek_Pobaruva"))
                vsa = Konv.ObjVoDec(Tabela.Rows(i)("Vk_Dolzi"))
                vsp = Konv.ObjVoDec(Tabela.Rows(i)("Vk_Pobaruva"))

                sal = Konv.ObjVoDec(Tabela.Rows(i)("Vk_Dolzi")) - Konv.ObjVoDec(Tabela.Rows(i)("Vk_Pobaruva"))

                ' The organisational code is left-padded to three digits, so "7" becomes "007",
                ' and it is blanked on subtotal rows.
                lSifraOE = Konv.ObjVoStr(Tabela.Rows(i)("Sifra_Oe")).PadLeft(3, "0"c)
                s13 = Tabela.Rows(i)("xxxsum12").ToString
                If s13.StartsWith("P") Then lSifraOE = ""
                s10 = Konv.ObjVoStr(Tabela.Rows(i)("Kto_Anal")).Trim : TekIme = s10
                ' Detail codes are right-padded to six characters, so "1234" becomes "123400".
                ' Subtotal codes keep their prefix width, so a "P3" row shows "123" and a "P1" row
                ' shows "1".
                If s13 = "P" Then
                    s10 = s10.PadRight(6, "0"c)
                ElseIf s13 = "P3" Then
                    s10 = s10.PadRight(3, "0"c)
                ElseIf s13 = "P1" Then
                    s10 = s10.PadRight(1, "0"c)
                Else
                    s10 = s10.PadRight(6, "0"c)
                End If



                ' Account and organisational codes are joined without a separator, so "123400" and
                ' "007" give "123400007".
                sw = s10 & lSifraOE
                lIme = Konv.ObjVoStr(Tabela.Rows(i)("ImeAnal"))
                ' Subtotal rows keep ImeAnal as their name. Detail rows use ImeOrg only when
                ' Konv.TxtVoInt reads the padded organisational code as above zero; otherwise the
                ' name is left empty.
                If s13 = "P" Then GoTo zapis

                If s13 = "P3" Then GoTo zapis
                If s13 = "P1" Then GoTo zapis
                If Konv.TxtVoInt(lSifraOE) > 0 Then
                    lIme = Konv.ObjVoStr(Tabela.Rows(i)("ImeOrg"))  '(poentza glavna kniga na SQL...)
                Else
                    lIme = ""
                End If
zapis:
                sw = sw & vbTab & lIme
                sw = sw & vbTab & sia.ToString
                sw = sw & vbTab & tsa.ToString
                sw = sw & vbTab & tsp.ToString
                sw = sw & vbTab & vsa.ToString
                sw = sw & vbTab & vsp.ToString
                sw = sw & vbTab & sal.ToString
                file.WriteLine(sw)
            Next
        Catch
            ' An error inside the loop keeps the lines already written. AllOK is already True at
            ' that point, so the writer is still closed below.
            MsgBox("Greska pri zapisuvanje vo " & ImeNaFile)
        End Try

        If AllOK Then
            Try
                file.Close()
            Catch
            End Try
        End If
    End Sub
    '=========================================================
    Public Shared Function StaviVoTxt(ByVal cmdOvde As SqlClient.SqlCommand, ByVal ImeNaFile As String, ByVal SoNaslovi As DaNe, ByVal DecZnak As String) As Boolean
        Dim dsOvde As DataSet
        Dim daOvde As New SqlClient.SqlDataAdapter

        dsOvde = New DataSet

        daOvde.SelectCommand = cmdOvde
        daOvde.Fill(dsOvde)
        Return StaviVoTxt(dsOvde, ImeNaFile, SoNaslovi, DecZnak)
    End Function
    ''' <summary>
    ''' Writes one line per row, tab-separated. With SoNaslovi set to Da, a line of column captions
    ''' followed by a blank line comes first. The result is True on every path, so a write failure
    ''' is reported only through the message box.
    ''' </summary>
    Public Shared Function StaviVoTxt(ByVal dsTek As DataSet, ByVal ImeNaFile As String, ByVal SoNaslovi As DaNe, ByVal DecZnak As String) As Boolean
        Dim file As StreamWriter
        Dim zapisa As String
        Dim txtTekVrednost As String
        Dim iKolVrska, iKolKolona As Integer
        Dim i, k As Integer
        Dim TekObj As Object
        Dim Tabela As DataTable
        Dim AllOK As Boolean = False

        Try
            file = System.IO.File.CreateText(ImeNaFile)
            AllOK = True
            Tabela = dsTek.Tables(0)
            iKolKolona = Tabela.Rows.Count
            iKolVrska = Tabela.Columns.Count
            If SoNaslovi = DaNe.Da Then
                'stavi naslovna linija
                For k = 0 To iKolVrska - 1
                    txtTekVrednost = Tabela.Columns(k).Caption
                    If (k = 0) Then
                        zapisa = txtTekVrednost
                    Else
                        zapisa = zapisa + vbTab + txtTekVrednost
                    End If
                    If (k = iKolVrska - 1) Then
                        file.WriteLine(zapisa)
                    End If
                Next
                file.WriteLine()
            End If

            For i = 0 To iKolKolona - 1
                For k = 0 To iKolVrska - 1
                    TekObj = Tabela.Rows(i)(k)
                    If TekObj Is DBNull.Value Then
                        txtTekVrednost = ""
                    Else
                        txtTekVrednost = TekObj.ToString
                        ' Reformatting applies only when a separator is given and the value is a
                        ' Decimal. Files whose names end, case-sensitively, in "ZALIHE.txt", and
                        ' the KOLIC column of "FPRODAJA.txt" files, get three decimals; all others
                        ' get two. With a "." culture separator and DecZnak ",", 12.5 becomes
                        ' "12,500" or "12,50".
                        If DecZnak <> "" AndAlso Tabela.Rows(i)(k).GetType Is GetType(Decimal) Then
                            If ImeNaFile.EndsWith("ZALIHE.txt") _
                                OrElse (ImeNaFile.EndsWith("FPRODAJA.txt") _
                                    AndAlso Tabela.Columns(k).ColumnName.ToUpper = "KOLIC") Then
                                txtTekVrednost = Format(TekObj, "############0.000")
                                txtTekVrednost = Replace(txtTekVrednost, ".", DecZnak)
                            Else
                                txtTekVrednost = Format(TekObj, "############0.00")
                                txtTekVrednost = Replace(txtTekVrednost, ".", DecZnak)
                            End If
                        End If
                    End If
                    If (k = 0) Then
                        zapisa = txtTekVrednost
                    Else
                        zapisa = zapisa + vbTab + txtTekVrednost
                    End If
                    If (k = iKolVrska - 1) Then
                        file.WriteLine(zapisa)
                    End If
                Next
            Next
        Catch
            MsgBox("Greska pri zapisuvanje vo " & ImeNaFile)
        End Try

        If AllOK Then
            Try
                file.Close()
            Catch
            End Try
        End If

        Return True

    End Function
    Public Shared Function StaviVoTxt(ByVal cmdOvde As SqlClient.SqlCommand, ByVal ImeNaFile As String) As Boolean
        Dim dsOvde As DataSet
        Dim daOvde As New SqlClient.SqlDataAdapter

        dsOvde = New DataSet

        daOvde.SelectCommand = cmdOvde
        daOvde.Fill(dsOvde)
        Return StaviVoTxt(dsOvde, ImeNaFile)
    End Function
    ''' <summary>
    ''' Writes with captions and without decimal reformatting, because an empty DecZnak skips that
    ''' branch.
    ''' </summary>
    Public Shared Function StaviVoTxt(ByVal dsTek As DataSet, ByVal ImeNaFile As String) As Boolean
        Return StaviVoTxt(dsTek, ImeNaFile, DaNe.Da, "")
    End Function
    ''' <summary>
    ''' Writes Sifra_art, ImeArt and Kolic for each row under a fixed three-column header and a
    ''' blank line, with the quantity in Decimal.ToString form.
    ''' </summary>
    Public Shared Sub NarSkraten(ByVal dsTek As DataSet, ByVal ImeNaFile As String, ByVal wOpcParam As String, ByVal acIdSumi() As String)
        Dim file As System.IO.StreamWriter
        Dim s13 As String
        Dim ls As Decimal, tznaka As String
        Dim wKolKolona As Integer, wKolVrska As Integer
        Dim sw As String, wD3 As Decimal, KolicDiv As Decimal
        Dim TekDec As Decimal, lSifraArt As String, lImeArt As String
        Dim AllOK As Boolean = False, i As Integer, j As Integer


        Try
            file = System.IO.File.CreateText(ImeNaFile)
            AllOK = True

            Dim Tabela As DataTable = dsTek.Tables(0)
            wKolKolona = Tabela.Rows.Count
            sw = "Sifra"
            sw = sw + vbTab + "Ime"
            sw = sw + vbTab + "Naracka"
            file.WriteLine(sw)
            file.WriteLine()

            For i = 0 To wKolKolona - 1
                TekDec = Konv.ObjVoDec(Tabela.Rows(i)("Kolic"))
                lSifraArt = Konv.ObjVoStr(Tabela.Rows(i)("Sifra_art"))
                lImeArt = Konv.ObjVoStr(Tabela.Rows(i)("ImeArt"))
                sw = lSifraArt & vbTab & lImeArt & vbTab & TekDec.ToString
                file.WriteLine(sw)
            Next
        Catch
            MsgBox("Greska pri zapisuvanje vo " & ImeNaFile)
        End Try

        If AllOK Then
            Try
                file.Close()
            Catch
            End Try
        End If
    End Sub
End Class
