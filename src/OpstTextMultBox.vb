''' <summary>
''' A multiline text box that is skipped by Tab and takes Enter as a new line. It keeps a data-type
''' string and a fixed-text index, where -1 means none and OdnovoLista resets to it. DefTekst and
''' SledenLista pass a document code to PredloziOdLista with True and False, and an empty code
''' returns at once.
''' </summary>
Public Class OpstTextMultBox
    Inherits OpstTextBox

    Dim bTekFix As Integer = -1       'za kakov FIKS tekst e snimkata
    Dim bPodTip As String       'tip na podatok

    Public Sub New(ByVal PodTip As String)
        MyBase.New()
        Me.TabStop = False
        ScrollBars = Windows.Forms.ScrollBars.Both
        Multiline = True
        AcceptsReturn = True
        bPodTip = PodTip
    End Sub

    Public Sub OdnovoLista()
        bTekFix = -1
    End Sub

    Public Sub DefTekst(ByVal SifDok As String)
        PredloziOdLista(SifDok, True)
    End Sub

    Public Sub SledenLista(ByVal SifDok As String)
        PredloziOdLista(SifDok, False)
    End Sub

    Private Sub PredloziOdLista(ByVal SifDok As String, ByVal SamoAkoEDef As Boolean)
        If SifDok = "" Then Exit Sub


    End Sub
End Class
