' Runs a tip-of-the-day dialog whose "show at startup" checkbox is kept in a per-user registry
' value named "Tips". On load it calls ChecknExit, titles the window with MarketVersion, sets the
' checkbox from the stored "1" or "0", and shows a tip. ShowNextTip advances the shared CurrentTip
' index and resolves it through Nums into a key of htTips.
Option Strict On
Option Explicit On 

Imports Skybound.VisualStyles
Imports Microsoft.Win32

Public Class frmTips
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Me.Close()
    End Sub

    Private Sub frmTips_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ChecknExit()
        Me.Text = "uMark Professional " & MarketVersion


        ' Setting Checked here raises CheckedChanged when the state changes, which writes back the
        ' value matching the new state.
        If GetRegValue(Registry.CurrentUser, "Software\Landaren\uMark Pro", "Tips") = "1" Then

            Me.chkStartup.Checked = True

        Else

            Me.chkStartup.Checked = False

        End If

        ShowNextTip()

    End Sub

    Private Sub btnNextTip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextTip.Click

        ShowNextTip()

    End Sub

    Private Sub ShowNextTip()

        ' The increment comes before display, so even the first tip shown advances one past the
        ' stored index.
        CurrentTip = CurrentTip + 1

        ' With 10 tips, the index moves from 9 to 10 and is reset to 0, so it stays within 0 to
        ' Count-1 when it started below Count.
        If CurrentTip = htTips.Count Then
            CurrentTip = 0
        End If

        ' Tip order follows Nums, whose entry at the index is turned into the string key for
        ' htTips.
        lblTip.Text = CType(htTips.Item(Nums(CurrentTip).ToString), String)

    End Sub

    Private Sub chkStartup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStartup.CheckedChanged

        If Me.chkStartup.Checked = True Then
            SetRegValue(Registry.CurrentUser, "Software\Landaren\uMark Pro", "Tips", "1")
        Else
            SetRegValue(Registry.CurrentUser, "Software\Landaren\uMark Pro", "Tips", "0")
        End If

    End Sub

End Class
