' Shows an evaluation splash screen that reports how many days of the 15-day trial have passed,
' then counts down before the user can go on. On load, the elapsed days since InstallationDate set
' both the label and the shared [Continue] flag, and Timer1 starts. Each tick lowers i and, at
' zero, enables the button with a caption chosen from [Continue]. The click handler decides only
' from that caption: "Exit" opens the purchase URL and ends the program, while any other caption
' closes the form.
Option Strict On
Option Explicit On

Imports Skybound.VisualStyles

Public Class frmSplash
    Inherits System.Windows.Forms.Form
    Dim i As Integer
    Dim [Continue] As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnBuyNow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuyNow.Click

        System.Diagnostics.Process.Start(GetBuyNowURL())

    End Sub

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        i = 4
        btnContinueExit.Enabled = False
        Timer1.Enabled = True


        ' Day 15 still counts as inside the trial, so an install 15 days ago shows "day 15 of 15",
        ' and one 16 days ago is expired.
        If DateDiff(DateInterval.Day, InstallationDate, Now) <= 15 Then

            lblEvalDays.Text = "You are on day " & CStr(DateDiff(DateInterval.Day, InstallationDate, Now)) & " of 15 of your evaluation period"
            [Continue] = True

        Else

            lblEvalDays.Text = "Your evaluation period has expired"
            [Continue] = False

        End If

        btnContinueExit.Text = "Loading..." & i

    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Starting from 4, the caption reads Loading...4, 3, 2 and 1, and the button enables on
        ' the fourth tick.
        i = i - 1

        If i = 0 Then

            If [Continue] Then
                btnContinueExit.Text = "Continue Trial"
            Else
                btnContinueExit.Text = "Exit"
            End If

            btnContinueExit.Enabled = True
            Timer1.Enabled = False

        Else
            btnContinueExit.Text = "Loading..." & i
        End If

    End Sub

    Private Sub btnContinueExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContinueExit.Click

        ' The caption is the only state checked here, so the "Exit" text set in Timer1_Tick must
        ' match this comparison exactly.
        If btnContinueExit.Text = "Exit" Then

            System.Diagnostics.Process.Start(GetBuyNowURL())

            End

        Else

            Me.Close()

        End If

    End Sub

End Class
