' Keeps a tabbed mask's variable tabs in step with the bound object. When the object raises
' Podignav, tabs whose PodTip is in the codes given to the constructor are removed. Unless the
' object's state is Nedefiniran, they are then recreated so that each listed code has a tab. Tabs
' are created only by the overridable hooks OtvoriAktivniTab and OtvoriNovTabSoKod, which do
' nothing here, so a subclass must supply them.
Option Strict On
Option Explicit On 
Imports System.Windows.Forms

Public Class MaskOpstSoTab
    Inherits MaskOpst

    Private WithEvents MojObj As BazaOpstObj


    Private TekovenTab As Integer = 0
    Private GreskaProv As New ErrorProvider
    Private bAcKodovi As String()

    ''' <summary>
    ''' acKoiKodovi is kept as passed and must not be Nothing, because both Array.IndexOf and the
    ''' For Each over it would throw.
    ''' </summary>
    Public Sub New(ByVal LokObj As BazaOpstObj, ByVal ImaPotvPec As Boolean, ByVal AktMoznost As String, ByVal acKoiKodovi As String())
        MyBase.New(LokObj, ImaPotvPec, AktMoznost)
        bAcKodovi = acKoiKodovi
        InitializeComponent()
        MojObj = LokObj
    End Sub
    Protected Overridable Sub DozvoliKluc(ByVal Dozvoli As Boolean)
    End Sub
    Protected Overridable Sub PostaviPrvaKontrolaAktivna()
    End Sub
    Protected Overridable Sub OtvoriAktivniTab()

    End Sub
    Protected Overridable Sub OtvoriNovTabSoKod(ByVal PodTip As String)

    End Sub

    Protected Overloads Overrides Function DelegirajKeyUp() As Boolean
        If TekovenTab = 0 Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Layout is suspended so that the removal and recreation of tabs is laid out once. Only the
    ''' DefiniranOdBaza state opens the active tab first; any other defined state just reopens the
    ''' per-code tabs that are missing.
    ''' </summary>
    Private Sub MojObj_Podignav(ByVal SostData As SostDataObj) Handles MojObj.Podignav
        Me.SuspendLayout()
        BrisiVarijabilniMaskTabovi()

        If MojObj.SostObj <> SostDataObj.Nedefiniran Then
            If MojObj.SostObj = SostDataObj.DefiniranOdBaza Then
                OtvoriAktivniTab()
            End If
            Application.DoEvents()
            OtvoriBaremPoEdenVarijabilenTab()
        End If
        Me.ResumeLayout(False)

    End Sub

    Private Sub BrisiVarijabilniMaskTabovi()
        ' Tabs are copied to an array first because Remove shifts the collection. The For bound is
        ' read once at the start of the loop, so the copy keeps every original index valid. Every
        ' page must be an OpstTabPage, or the cast throws.
        Dim SiteTabovi(MojTabCel.TabPages.Count - 1) As TabPage
        Dim Brojac As Integer
        For Brojac = 0 To MojTabCel.TabPages.Count - 1
            SiteTabovi(Brojac) = MojTabCel.TabPages.Item(Brojac)
        Next
        For Brojac = 0 To MojTabCel.TabPages.Count - 1
            Dim ItemTab As OpstTabPage = CType(SiteTabovi(Brojac), wPlata5.OpstTabPage)
            If Array.IndexOf(bAcKodovi, ItemTab.PodTip) >= 0 Then
                ' Selection moves to the previous tab, or to index 0, before the removal, so the
                ' removed page is not left selected.
                If Brojac = 0 Then
                    MojTabCel.SelectedIndex = 0
                Else
                    MojTabCel.SelectedTab = SiteTabovi(Brojac - 1)
                End If
                MojTabCel.TabPages.Remove(ItemTab)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Index 0 is selected both before and after, because removing a tab and reopening the missing
    ''' code tabs can change the selection.
    ''' </summary>
    Protected Sub MojTab_IzbrisanTab(ByVal NekojTab As OpstTabPage)
        MojTabCel.SelectedIndex = 0
        MojTabCel.TabPages.Remove(NekojTab)
        OtvoriBaremPoEdenVarijabilenTab()
        MojTabCel.SelectedIndex = 0


    End Sub
    Private Sub OtvoriBaremPoEdenVarijabilenTab()
        Dim kod As String
        For Each kod In bAcKodovi
            OtvoriAkoNema(kod)
        Next
    End Sub
    Private Sub OtvoriAkoNema(ByVal PodTip As String)
        Dim ItemTab As OpstTabPage
        Dim podTabStrana As TabPage

        ' bNovota becomes True once a tab with this PodTip already exists, so repeated calls never
        ' add a duplicate tab.
        Dim bNovota As Boolean = False
        For Each podTabStrana In MojTabCel.TabPages
            ItemTab = CType(podTabStrana, wPlata5.OpstTabPage)
            If ItemTab.PodTip = PodTip Then
                bNovota = True
                Exit For
            End If
        Next
        If Not bNovota Then
            OtvoriNovTabSoKod(PodTip)
        End If
    End Sub
End Class
