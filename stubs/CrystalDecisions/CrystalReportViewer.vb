' Stand-in for Crystal Reports (CrystalDecisions.Windows.Forms.CrystalReportViewer): the real renderer
' can't be had here. The viewer shows the report's name, title and parameter and formula values in a
' text box above a grid with the rows of the report's data source; a "page" is a block of grid rows.
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Const RedoviPoStrana As Integer = 50

        Dim bReportSource As Object
        Dim bStrana As Integer = 1
        Dim txtZaglavie As New TextBox
        Dim dgRedovi As New DataGridView

        Public Sub New()
            With txtZaglavie
                .Multiline = True
                .ReadOnly = True
                .Dock = DockStyle.Top
            End With
            With dgRedovi
                .Dock = DockStyle.Fill
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
            End With
            ' The grid goes first so that the text box docks above it.
            Controls.Add(dgRedovi)
            Controls.Add(txtZaglavie)
        End Sub

        Public Property ReportSource As Object
            Get
                Return bReportSource
            End Get
            Set(value As Object)
                bReportSource = value
                bStrana = 1
                Prikazi()
            End Set
        End Property

        Public Property DisplayGroupTree As Boolean

        ' Zooming redraws the report as it stands now; the grid keeps its size.
        Public Sub Zoom(ByVal zoomLevel As Integer)
            Prikazi()
        End Sub

        Public Function GetCurrentPageNumber() As Integer
            Return bStrana
        End Function

        Public Sub ShowNthPage(ByVal pageNumber As Integer)
            bStrana = Math.Max(1, Math.Min(pageNumber, BrojStrani()))
            If dgRedovi.RowCount > 0 AndAlso dgRedovi.IsHandleCreated Then
                dgRedovi.FirstDisplayedScrollingRowIndex = Math.Min((bStrana - 1) * RedoviPoStrana, dgRedovi.RowCount - 1)
            End If
        End Sub

        Public Sub ShowFirstPage()
            ShowNthPage(1)
        End Sub

        Public Sub ShowLastPage()
            ShowNthPage(BrojStrani())
        End Sub

        Public Overrides Sub Refresh()
            Prikazi()
            MyBase.Refresh()
        End Sub

        ' Parameters may be set after the report is assigned, so showing the viewer draws it again.
        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            If Visible Then Prikazi()
            MyBase.OnVisibleChanged(e)
        End Sub

        Private Function BrojStrani() As Integer
            Return Math.Max(1, (dgRedovi.RowCount + RedoviPoStrana - 1) \ RedoviPoStrana)
        End Function

        Private Sub Prikazi()
            Dim oRpt As ReportDocument = TryCast(bReportSource, ReportDocument)
            If oRpt Is Nothing Then
                txtZaglavie.Text = ""
                dgRedovi.DataSource = Nothing
                Exit Sub
            End If
            txtZaglavie.Lines = oRpt.Zaglavie().Replace(vbCr, "").TrimEnd(ChrW(10)).Split(ChrW(10))
            txtZaglavie.Height = (txtZaglavie.Lines.Length + 1) * txtZaglavie.Font.Height + 6
            Dim tab As DataTable = oRpt.GlavnaTabela()
            If dgRedovi.DataSource IsNot tab Then dgRedovi.DataSource = tab
        End Sub
    End Class

End Namespace
