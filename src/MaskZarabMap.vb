' Shows a BazaZarabMap object's rows in an editable grid and writes the edited rows back to it.
' NacrtajEkran builds a four-column grid, with each column bound to an editor box. DodeliOdObj
' copies the object's Stavki into the grid. It runs when the object raises the event and when
' OdPocetok calls it directly. On the check action, ProveriStavki rejects duplicate rows, rebuilds
' Stavki from the filled rows and hands the array to the object. bGridAktiven records that a code
' editor has had focus, which turns off preview navigation.
Imports System.Drawing
Imports System.Windows.Forms
Imports System
Imports System.Data.SqlClient

Public Class MaskZarabMap
    Inherits MaskOpst

    ''' <summary>
    ''' Set to True by Pole_Enter1 when txtSifra or txtSif_Zarab gains focus, and read by
    ''' MozePreviewNavig.
    ''' </summary>
    Private bGridAktiven As Boolean = False


#Region " Member Variables"
    Private WithEvents MojAvtSif_ZarabMap As BazaZarabMap
    Private GreskaProv As New ErrorProvider()
    Private grboxOsn As New GroupBox
    ''' <summary>
    ''' The form's own row array, copied from the object in DodeliOdObj and rebuilt from the grid in
    ''' ProveriStavki.
    ''' </summary>
    Private Stavki() As BazaZarabMap.StrZarabMap
    Private txtImeSifra As New OpstTextBox
    Private txtIme_Zarab As New OpstTextBox

    Private WithEvents txtSifra As New OpstTextBox
    ''' <summary>
    ''' The Sif_Zarab column editor is built with txtIme_Zarab, the Ime_Zarab column editor, and the
    ''' form's shared ErrorProvider.
    ''' </summary>
    Private WithEvents txtSif_Zarab As New BridanoSifra("Zarab", 10, txtIme_Zarab, GreskaProv, True)
    Private sPoraka As String = ""
    Private WithEvents lstSostav As NasLstEd

#End Region

    Public Sub New(ByVal LokObj As BazaZarabMap, ByVal AktMoznost As String)
        MyBase.New(LokObj, True, AktMoznost)
        InitializeComponent()
        ' Assigning the WithEvents field attaches the DodeliOdObj handler to this object's event.
        MojAvtSif_ZarabMap = LokObj
    End Sub

#Region " Pokreni Maska "
    Protected Overrides Sub NacrtajEkran()
        Dim FontSize As Integer = 10
        Dim LokFontNum As New Font(LorriBex.fontTekNum, FontSize)
        Dim LokFontTxt As New Font(LorriBex.fontTek, FontSize)

        ' The ErrorProvider needs this form as its container so it can show its icons beside the
        ' child controls.
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-sostav", 570, LorriBex.fontTekNum, 9, 790)

        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovBezGroup()

        ' The column widths are 70, 150, 150 and 220, which come to 590 inside the 650-wide grid.
        ' The key given to each column is the name that Pole later uses to read a cell.
        lstSostav = New NasLstEd("sostav", 30, 80, 650, 370, Nothing, True, LokFontNum, LokFontTxt)
        With lstSostav
            .PocniCrtanje()
            .DodajKolona("Sifra", modPrv.resTek.GetStrRob("m-sifra"), txtSifra, 70, False, Nothing)
            .DodajKolona("ImeSifra", modPrv.resTek.GetStrRob("Ime"), txtImeSifra, 150, False, Nothing)
            .DodajKolona("Sif_Zarab", modPrv.resTek.GetStrRob("m-sifzar"), txtSif_Zarab, 150, False, Nothing)
            .DodajKolona("Ime_Zarab", modPrv.resTek.GetStrRob("Ime"), txtIme_Zarab, 220, True, Nothing)
            .DodajRedica()
            .ZavrsiCrtanje()
            ' The grid calls OdiVoNovRed with a row index.
            .PostaviCallBackRutini(AddressOf OdiVoNovRed)
        End With
        DodajHandleri()
        With lstSostav
            .MozeBrisenjeRed = True
            .Pocni()
        End With

        With Me.Controls
            .AddRange(New Control() {lstSostav, txtSifra, txtImeSifra, txtSif_Zarab, txtIme_Zarab})
        End With
        NapolnigridNaVlez()
    End Sub

    Private Sub DodajHandleri()
        AddHandler txtSifra.Enter, AddressOf Pole_Enter1
        AddHandler txtSif_Zarab.Enter, AddressOf Pole_Enter1
    End Sub

    Private Sub Pole_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        bGridAktiven = False
    End Sub
    Private Sub Pole_Enter1(ByVal sender As Object, ByVal e As System.EventArgs)
        bGridAktiven = True

    End Sub

#End Region

    ''' <summary>
    ''' Makes the object run ForsCepnat on each grid callback, and always returns True whatever
    ''' OdRed is.
    ''' </summary>
    Private Function OdiVoNovRed(ByVal OdRed As Integer) As Boolean
        MojAvtSif_ZarabMap.ForsCepnat()
        Return True
    End Function
#Region " PodigniOdlMT  "

    Protected Overrides Sub DrugoLoad()
        ActiveControl = txtSifra
        MojAvtSif_ZarabMap.SebePodigni()

    End Sub
    Protected Overrides Sub OdPocetok()
        ' The handler is called directly after Odnovo so that the grid shows the reset object.
        MojAvtSif_ZarabMap.Odnovo()
        MojAvtSif_ZarabMap_DodeliOdObj()
    End Sub

    Private Sub MojAvtSif_ZarabMap_DodeliOdObj() Handles MojAvtSif_ZarabMap.DodeliOdObj
        Dim i As Integer, UB As Integer

        With MojAvtSif_ZarabMap
            ' If the object holds 3 rows, UB is 2 and the local array is sized 0..2. If it holds
            ' an empty array, UB is -1, nothing is copied, and the grid gets only the blank row.
            ' UBound raises an error if .Stavki is Nothing.
            UB = UBound(.Stavki)
            ReDim Stavki(UB)

            ' Copying into a separate array keeps later ReDim calls on the form's Stavki away from
            ' the object's array.
            Array.Copy(.Stavki, Stavki, UB + 1)
            lstSostav.PocniCrtanje()
            lstSostav.BrisiLista()
            For i = 0 To UB
                ' The cell order must match the order in which the columns were added in
                ' NacrtajEkran.
                Dim StavLoc() As String = {Stavki(i).Sifra, Stavki(i).ImeSifra, Stavki(i).Sif_zarab, Stavki(i).ImeZarab}
                lstSostav.DodajRedica(StavLoc)
            Next
            ' A trailing empty row is left for typing a new entry.
            lstSostav.DodajRedica()

            lstSostav.ZavrsiCrtanjeBezFokus()
            lstSostav.PocniBezFokus()


        End With
    End Sub
#End Region

#Region " Proveri"

    Protected Overrides Function DrugoProveriAkc() As Boolean
        Return ProveriStavki()
    End Function

    Private Function ProveriStavki() As Boolean
        Dim MAxR As Integer = lstSostav.BrojNaRedici, i As Integer, j As Integer
        Dim Sif_zarab1 As String, Sif_zarab2 As String
        Dim Sif1 As String, Sif2 As String
        Dim k As Integer, brSt As Integer


        ' Grid rows are numbered from 1. Each row with a non-empty Sifra is compared, after Trim,
        ' with every later row. For example, rows 2 and 5 that both hold "A" with the same
        ' Sif_Zarab produce the message "r. 2, 5" and return False. Two blank Sif_Zarab values on
        ' the same Sifra also count as a match.
        For i = 1 To MAxR
            Sif1 = lstSostav.Pole("Sifra", i).Trim
            Sif_zarab1 = lstSostav.Pole("Sif_Zarab", i).Trim
            If Sif1 <> "" Then
                For j = i + 1 To MAxR
                    Sif2 = lstSostav.Pole("Sifra", j).Trim
                    Sif_zarab2 = lstSostav.Pole("Sif_Zarab", j).Trim
                    If (Sif1 = Sif2) AndAlso (Sif_zarab1 = Sif_zarab2) Then
                        Msg.Por("IstiRedovi", "r. " + i.ToString + ", " + j.ToString)
                        Return False
                    End If
                Next j
            End If

        Next i


        ' An empty array, rather than Nothing, is what reaches the object when the grid has no
        ' rows.
        ReDim Stavki(-1)
        If MAxR > 0 Then
            ' The array is sized to MAxR+1 slots, and brSt counts the slots filled. With 4 rows
            ' where only rows 2 and 4 have a Sifra, brSt ends at 1 and Preserve trims the array to
            ' 0..1. If no row has a Sifra, it trims to an empty array.
            ReDim Stavki(MAxR)

            brSt = -1
            For k = 1 To MAxR
                If lstSostav.Pole("Sifra", k).Trim <> "" Then
                    brSt += 1
                    With Stavki(brSt)
                        .Sifra = lstSostav.Pole("Sifra", k).Trim
                        .ImeSifra = lstSostav.Pole("ImeSifra", k).Trim

                        .Sif_zarab = lstSostav.Pole("Sif_Zarab", k).Trim
                        .ImeZarab = lstSostav.Pole("Ime_Zarab", k).Trim


                    End With
                End If
            Next k
            ReDim Preserve Stavki(brSt)
        End If

        ' The object receives the form's array itself, not a copy.
        MojAvtSif_ZarabMap.Stavki = Stavki


        Return True
    End Function
#End Region



    Protected Overrides Function MozeKopceNavig() As Boolean
        Return False
    End Function

    Protected Overrides Function MozeKopcePregled() As Boolean
        Return False
    End Function

    Protected Overrides Function MozePreviewNavig() As Boolean
        If bGridAktiven Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Keys for the left-side menu entries.
    ''' </summary>
    Protected Overrides Function DefMeniLevo() As String()

        Dim lokStr() As String = {"a-avtkont", "a-ktoan"}

        Return lokStr

    End Function

    Private Sub PrikDodPolinja()
    End Sub

    Private Sub NapolnigridNaVlez()
    End Sub
End Class
