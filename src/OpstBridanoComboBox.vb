' Loads the code/name pairs of the list named at construction into the combo box and lets the user
' pick or look one up. The list comes from the stored procedure pl_podigni_sifrovnik, and
' DodFilter and DodFilter2 narrow it when they are set. The flag bNapolnet records whether a load
' succeeded, and NapolniPodatoci uses it to decide whether to query again. Until a load has
' succeeded, NajdiPrikazi and PrefrliSeNaGrid replace the list with the single entry they show.
' The Up key moves focus to the previous control while the drop-down is closed.
Imports System.Data.SqlClient

Public Class OpstBridanoComboBox
    Inherits OpstSifComboBox

    Dim bKojSifrovnik As String
    ''' <summary>
    ''' This is True only after a load whose return value was 0. It is cleared at the start of each
    ''' load, and setting ForsirajPolnenje to True clears it as well.
    ''' </summary>
    Dim bNapolnet As Boolean = False

    ''' <summary>
    ''' These traits are looked up once, in the constructor, and VodeckiNuli reads their
    ''' leading-zero kind.
    ''' </summary>
    Dim bKarakteristikiSifrovnici As Sifrovnici.KarakteristikiSifrovnici
    ''' <summary>
    ''' Each filter is sent only when it is not empty. Changing a filter does not clear bNapolnet,
    ''' so the new rows appear only after a forced load.
    ''' </summary>
    Public DodFilter As String = ""
    Public DodFilter2 As String = ""

    Public Sub New(ByVal KojSifrovnik As String, Optional ByVal DaliSortiran As Boolean = True, Optional ByVal NasTip As OpstSifrovnik.KakovSifrovnikString = OpstSifrovnik.KakovSifrovnikString.SifraPaIme, Optional ByVal wPagackiPriVlez As Boolean = False)
        MyBase.New(DaliSortiran, NasTip, wPagackiPriVlez, Sifrovnici.OdrDolzSifra(KojSifrovnik))

        bKarakteristikiSifrovnici = Sifrovnici.OdrKarakteristiki(KojSifrovnik)

        bKojSifrovnik = KojSifrovnik
    End Sub

#Region "podesuvanja za sifri pari"

    ''' <summary>
    ''' Leading zeros always apply for VodeckiNuli lists. For VodeckiNuliAkoPocnuvaSoNum they apply
    ''' only when LorriBex.DaliPoIme is False for the code.
    ''' </summary>
    Protected Overrides Function VodeckiNuli(ByVal Sifrata As String) As Boolean
        If bKarakteristikiSifrovnici.VodeckiNuli = Sifrovnici.KakviVodeckiNuli.VodeckiNuli Then
            Return True
        ElseIf bKarakteristikiSifrovnici.VodeckiNuli = Sifrovnici.KakviVodeckiNuli.VodeckiNuliAkoPocnuvaSoNum AndAlso Not LorriBex.DaliPoIme(Sifrata) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The width is asked of Sifrovnici on every call instead of being cached.
    ''' </summary>
    Protected Overrides Function SirinaSifra() As Integer
        Return Sifrovnici.OdrDolzSifra(bKojSifrovnik)
    End Function

    Protected Overrides Function NapolnetVeke() As Boolean
        Return bNapolnet
    End Function

    ''' <summary>
    ''' Setting True marks the list as not loaded, so the next unconditional NapolniPodatoci queries
    ''' again. Setting False marks it as loaded, so that call is skipped even if the list is empty.
    ''' </summary>
    WriteOnly Property ForsirajPolnenje() As Boolean
        Set(ByVal Value As Boolean)
            bNapolnet = Not Value
        End Set
    End Property

    Protected Overrides Sub NapolniPodatoci(ByVal ForsPolnenje As Boolean, ByVal UslovnoPolni As Boolean)
        ' ForsPolnenje always loads. Otherwise UslovnoPolni always returns without loading, and
        ' with neither flag the load runs only when bNapolnet is False.
        If ForsPolnenje Then
            'ok, forsirano
        ElseIf UslovnoPolni Then
            'uslovno
            Exit Sub
        Else
            If bNapolnet Then
                Exit Sub 'ako polnenje nemalo forsirano da se napravi 
            End If
        End If

        Dim Dospet As Boolean

        'zemi momentalna selektirana pred da praznish
        Dim MomentalnaSifra As String = SelektiranaSifra()

        ' The flag is cleared before the query, so any failure leaves the list marked as not
        ' loaded.
        bNapolnet = False
        BrisiCelaLista()

        Dim Cmd As New SqlCommand
        Dim SifraPod As String
        Dim ImePod As String

        Dim ProcST As String = "pl_podigni_sifrovnik"
        Dim Read As SqlDataReader

        ' EndUpdate sits in Finally so that it pairs with this call even when the query throws.
        BeginUpdate()
        Try
            With Cmd
                .CommandType = CommandType.StoredProcedure
                .CommandText = ProcST
                .Connection = cn
                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@Tabela", bKojSifrovnik))

                If DodFilter <> "" Then
                    .Parameters.Add(New SqlParameter("@OpcParam", DodFilter))
                End If
                If DodFilter2 <> "" Then
                    .Parameters.Add(New SqlParameter("@OpcParam2", DodFilter2))
                End If
                .Parameters.Add(New SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue


                Read = .ExecuteReader(CommandBehavior.Default)

                ' A blank row " " with no name comes first. NajdiPrikazi turns an empty code into
                ' " " so that it selects this row.
                Dodaj(" ", "")

                While Read.Read
                    ' Column 0 holds the code and column 1 the name, and both are trimmed.
                    SifraPod = Konv.ObjVoStr(Read(0)).Trim()
                    ImePod = Konv.ObjVoStr(Read(1)).Trim()

                    Dodaj(SifraPod, ImePod)
                End While
                Read.Close()

                ' Rows are kept only when the return value is 0. It is set once the reader is closed.
                If Convert.ToInt32(.Parameters("@Greska").Value) = 0 Then
                    Dospet = True
                Else
                    Dospet = False
                End If

                If Dospet Then
                    OdberiZapis(MomentalnaSifra, Nothing)

                    bNapolnet = True
                Else
                    ' On a nonzero return value the whole list is cleared, blank row included, and
                    ' bNapolnet stays False.
                    BrisiCelaLista()
                End If

            End With
        Catch ex As Exception
            ' bNapolnet stays False here, so the next unconditional load tries again.
            Dospet = False

            MessageBox.Show(ex.GetBaseException.ToString & " " & ex.Message)

            ' Read is still Nothing when the exception happens before ExecuteReader returns.
            If Read IsNot Nothing AndAlso Not Read.IsClosed Then
                Read.Close()
            End If
        Finally
            EndUpdate()
        End Try

    End Sub

    Public Sub NajdiPrikazi(ByVal SifraPod As String, ByVal ImePod As String)
        ' An empty code becomes " " so that it matches the blank first row.
        If SifraPod = "" Then
            SifraPod = " "
        End If

        ' When the list is not loaded it is replaced by this one pair so the value can be shown
        ' without a query. When it is loaded, the pair is only selected.
        If Not bNapolnet Then
            BrisiCelaLista()
            Dodaj(SifraPod, ImePod)
        End If

        OdberiZapis(SifraPod, Nothing)
    End Sub

#End Region

    Protected Overrides Sub PrefrliSeNaGrid()
        Dim SifPod As String = ""
        Dim VlezVoGrid As New frmMatic(bKojSifrovnik, SifPod, "I")
        VlezVoGrid.ShowDialog()



        ' The chosen value is read before the dialog is closed and disposed.
        Dim VratenaVred As String = VlezVoGrid.Odbrano

        ' Focus goes to the control that the dialog returned, if any.
        If Not VlezVoGrid.NarednaForma Is Nothing Then
            oForm.ActiveControl = VlezVoGrid.NarednaForma
        End If

        VlezVoGrid.Close()
        VlezVoGrid.Dispose()

        If VratenaVred <> "" Then
            ' Code and name are split at the first space. For example, "0012 Ime" gives code
            ' "0012" and name "Ime". Without a space, the code takes the code length from
            ' Sifrovnici.
            Dim Pozic As Integer = InStr(VratenaVred, " ")
            ' For example, with a code width of 4, "0012" has no space and Pozic becomes 5, giving
            ' code "0012" and an empty name.
            If Pozic < 1 Then
                Pozic = Sifrovnici.OdrDolzSifra(bKojSifrovnik) + 1
            End If

            Dim SifraPod As String = Mid(VratenaVred, 1, Pozic - 1)
            Dim ImePod As String = Mid(VratenaVred, Pozic + 1)

            If Not bNapolnet Then
                BrisiCelaLista()
                Dodaj(SifraPod, ImePod)
            End If

            OdberiZapis(SifraPod, Nothing)
        End If

    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' The key code is taken from WParam. Up moves focus back only while the drop-down is
        ' closed; when it is open, the base class handles the key.
        Dim VoKojKod As Integer = msg.WParam.ToInt32

        If VoKojKod = Keys.Up Then
            If Not DroppedDown Then
                NajdiPrethKontrola()
                Return True
            End If
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' This walks backwards through the tab order and skips controls that cannot be selected. If
    ''' none is found, focus stays where it is.
    ''' </summary>
    Private Sub NajdiPrethKontrola()
        Dim NovaKontrola As Control
        Dim TekForma As Form = Me.FindForm
        NovaKontrola = TekForma.GetNextControl(Me, False) 'vrakjam prethodna kontrola

        While Not NovaKontrola Is Nothing AndAlso Not NovaKontrola.CanSelect
            NovaKontrola = TekForma.GetNextControl(NovaKontrola, False)
        End While

        If Not NovaKontrola Is Nothing Then
            TekForma.ActiveControl = NovaKontrola
        End If
    End Sub
	
End Class
