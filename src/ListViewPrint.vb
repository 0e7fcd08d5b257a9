Imports System.Drawing.Printing

''' <summary>
''' Prints or previews the rows of a ListView as a report, through a PrintDocument on the default
''' printer. Without an installed printer (Mono without CUPS printers) the page setup shows a
''' message and returns False, and printing throws InvalidPrinterException; nothing waits.
''' </summary>
Public Class ListViewPrint
    Private bLw As ListView
    Private bTitleFont As Font
    Private bNslKoloniFont As Font
    Private bImePret As String = ""
    Private bReportTitle As String = ""
    Private bReportOpis As String = ""
    Private bReportOpisD As String = ""
    Private WithEvents bDok As New PrintDocument
    ' Next row to print and the page number, reset at the start of every print or preview.
    Private bSledenRed As Integer
    Private bStrana As Integer

    Public Sub New(ByVal Lw As ListView)
        bLw = Lw
    End Sub

    Public Property TitleFont() As Font
        Get
            Return bTitleFont
        End Get
        Set(ByVal Value As Font)
            bTitleFont = Value
        End Set
    End Property
    Public Property NslKoloniFont() As Font
        Get
            Return bNslKoloniFont
        End Get
        Set(ByVal Value As Font)
            bNslKoloniFont = Value
        End Set
    End Property
    ''' <summary>
    ''' Company line (name, address, place) printed at the top of the first page.
    ''' </summary>
    Public Property ImePret() As String
        Get
            Return bImePret
        End Get
        Set(ByVal Value As String)
            bImePret = Value
        End Set
    End Property
    Public Property ReportTitle() As String
        Get
            Return bReportTitle
        End Get
        Set(ByVal Value As String)
            bReportTitle = Value
        End Set
    End Property
    Public Property ReportOpis() As String
        Get
            Return bReportOpis
        End Get
        Set(ByVal Value As String)
            bReportOpis = Value
        End Set
    End Property
    Public Property ReportOpisD() As String
        Get
            Return bReportOpisD
        End Get
        Set(ByVal Value As String)
            bReportOpisD = Value
        End Set
    End Property

    ''' <summary>
    ''' Lets the user choose paper, orientation and margins. False when the dialog is cancelled.
    ''' </summary>
    Public Function PageSetUp() As Boolean
        Dim Dlg As New PageSetupDialog
        Dlg.Document = bDok
        Return Dlg.ShowDialog() = DialogResult.OK
    End Function

    Public Sub PrintPreview()
        Dim Dlg As New PrintPreviewDialog
        Dlg.Document = bDok
        Dlg.WindowState = FormWindowState.Maximized
        Dlg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prints on the default printer.
    ''' </summary>
    Public Sub PrintGrid()
        bDok.Print()
    End Sub

    Private Sub bDok_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles bDok.BeginPrint
        bSledenRed = 0
        bStrana = 0
    End Sub

    ''' <summary>
    ''' One page: on the first page the company line, the title and the two description lines,
    ''' then on every page the column headings and as many rows as fit, and the page number at
    ''' the bottom. Columns keep their ListView widths, narrowed together with their text when wider than the page.
    ''' </summary>
    Private Sub bDok_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles bDok.PrintPage
        Dim g As Graphics = e.Graphics
        ' On a printer page libgdiplus places text in points whatever the page unit (and clips it in the unit), so a
        ' printed page is laid out in points; the preview keeps the page's unit.
        Dim k As Single = If(bDok.PrintController.IsPreview, 1, 0.72F)
        If k < 1 Then g.PageUnit = GraphicsUnit.Point
        Dim Mar As New RectangleF(e.MarginBounds.X * k, e.MarginBounds.Y * k, e.MarginBounds.Width * k, e.MarginBounds.Height * k)
        ' There it sets a font at its size in pixels (96 dpi) taken as points, 4/3 of its size: so the print's fonts are
        ' made in pixels and their heights taken in pixels (GetHeight()), which it prints as points. Mera narrows the
        ' fonts with the columns.
        Dim Fnt As Func(Of Font, Single, Font) = Function(f, m) New Font(f.FontFamily, f.SizeInPoints * m, f.Style, If(k < 1, GraphicsUnit.Pixel, GraphicsUnit.Point))
        Dim Osnova As Font = If(bNslKoloniFont, bLw.Font)
        Dim FntNsl As Font = Fnt(Osnova, 1)
        Dim FntTit As Font = Fnt(If(bTitleFont, Osnova), 1)
        Dim y As Single = Mar.Top
        bStrana += 1

        If bStrana = 1 Then
            Dim Centar As New StringFormat
            Centar.Alignment = StringAlignment.Center
            If bImePret <> "" Then
                g.DrawString(bImePret, FntNsl, Brushes.Black, Mar.Left, y)
                y += FntNsl.GetHeight() * 2
            End If
            g.DrawString(bReportTitle, FntTit, Brushes.Black, New RectangleF(Mar.Left, y, Mar.Width, FntTit.GetHeight()), Centar)
            y += FntTit.GetHeight() * 1.5F
            For Each Opis As String In New String() {bReportOpis, bReportOpisD}
                If Opis <> "" Then
                    g.DrawString(Opis, FntNsl, Brushes.Black, New RectangleF(Mar.Left, y, Mar.Width, FntNsl.GetHeight()), Centar)
                    y += FntNsl.GetHeight()
                End If
            Next
            y += FntNsl.GetHeight() / 2
        End If

        Dim Vkupno As Integer = 0
        For Each ch As ColumnHeader In bLw.Columns
            Vkupno += ch.Width
        Next
        Dim Faktor As Single = k
        If Vkupno * k > Mar.Width Then Faktor = Mar.Width / Vkupno
        Dim Mera As Single = Faktor / k
        FntNsl = Fnt(Osnova, Mera)

        ' Headings
        Dim VisNsl As Single = FntNsl.GetHeight()
        Dim x As Single = Mar.Left
        For Each ch As ColumnHeader In bLw.Columns
            Dim Sir As Single = ch.Width * Faktor
            g.DrawString(ch.Text, Smesti(g, ch.Text, FntNsl, Sir - 4), Brushes.Black, New RectangleF(x + 2, y, Sir - 4, VisNsl), Poravnuvanje(ch))
            x += Sir
        Next
        y += VisNsl
        g.DrawLine(Pens.Black, Mar.Left, y, Mar.Left + Vkupno * Faktor, y)
        y += 2

        ' Rows
        Dim VisDolu As Single = Mar.Bottom - FntNsl.GetHeight()
        Do While bSledenRed < bLw.Items.Count
            Dim it As ListViewItem = bLw.Items(bSledenRed)
            Dim Fontovi As New List(Of Font), VisRed As Single = 0
            For Each s As ListViewItem.ListViewSubItem In it.SubItems
                Fontovi.Add(Fnt(If(s.Font, it.Font), Mera))
                VisRed = Math.Max(VisRed, Fontovi(Fontovi.Count - 1).GetHeight())
            Next
            If y + VisRed > VisDolu AndAlso bSledenRed > 0 Then Exit Do
            x = Mar.Left
            For i As Integer = 0 To bLw.Columns.Count - 1
                Dim Sir As Single = bLw.Columns(i).Width * Faktor
                If i < it.SubItems.Count Then
                    Dim s As ListViewItem.ListViewSubItem = it.SubItems(i)
                    g.DrawString(s.Text, Smesti(g, s.Text, Fontovi(i), Sir - 4), Brushes.Black, New RectangleF(x + 2, y, Sir - 4, VisRed), Poravnuvanje(bLw.Columns(i)))
                End If
                x += Sir
            Next
            y += VisRed
            bSledenRed += 1
        Loop

        Dim Desno As New StringFormat
        Desno.Alignment = StringAlignment.Far
        g.DrawString(bStrana.ToString, FntNsl, Brushes.Black, New RectangleF(Mar.Left, VisDolu, Mar.Width, FntNsl.GetHeight()), Desno)
        e.HasMorePages = bSledenRed < bLw.Items.Count
    End Sub

    ''' <summary>
    ''' The font, made smaller while the text is wider than its column, so that the text is printed whole.
    ''' </summary>
    Private Function Smesti(ByVal g As Graphics, ByVal Tekst As String, ByVal f As Font, ByVal Sir As Single) As Font
        Do While g.MeasureString(Tekst, f).Width > Sir AndAlso f.Size > 1
            f = New Font(f.FontFamily, f.Size * 0.9F, f.Style, f.Unit)
        Loop
        Return f
    End Function

    Private Function Poravnuvanje(ByVal ch As ColumnHeader) As StringFormat
        Dim f As New StringFormat(StringFormatFlags.NoWrap)
        f.Trimming = StringTrimming.Character
        If ch.TextAlign = HorizontalAlignment.Right Then f.Alignment = StringAlignment.Far
        If ch.TextAlign = HorizontalAlignment.Center Then f.Alignment = StringAlignment.Center
        Return f
    End Function
End Class
