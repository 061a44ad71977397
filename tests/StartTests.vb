Imports System.Drawing.Imaging
Imports Microsoft.Win32

Public Class StartTests
    <Fact>
    Public Sub FirstStartListsItsImagesAndALaterStartHandsItsImagesToTheRunningWindow()
        Dim folder As String = NewFolder()
        Dim a As String = Picture(folder, "a.png", 40, 30, ImageFormat.Png)
        Dim b As String = Picture(folder, "b.png", 40, 30, ImageFormat.Png)
        Dim c As String = Picture(folder, "c.png", 40, 30, ImageFormat.Png)
        Dim title As String = Nothing
        Dim firstList As String() = Nothing, laterList As String() = Nothing
        Dim handedOver As Boolean
        ' Answering offers the answers in this order: the startup message box (No), the splash
        ' once its button is enabled, the tips dialog, then the main window.
        htTips.Clear() 'as in a new process, which reads Tips.xml once
        Answering(Sub() Main.Main(New String() {a, b}),
                  Reply(DialogResult.No),
                  Press(Of frmSplash)(Function(s) s.btnContinueExit),
                  Press(Of frmTips)(Function(t) t.btnOK),
                  Function(f)
                      Dim window As frmMain = TryCast(f, frmMain)
                      If window Is Nothing Then Return False
                      ' On the first offer, the title and list are recorded and image c is handed
                      ' to the running window through SingleInstanceHandler.Run. False keeps this
                      ' handler queued.
                      If Not handedOver Then
                          title = window.Text
                          firstList = window.lvImages.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
                          handedOver = True
                          Call New SingleInstanceHandler().Run(New String() {c})
                          Return False
                      End If
                      ' The handler keeps waiting until the handed-over image has arrived as a
                      ' third item.
                      If window.lvImages.Items.Count < 3 Then Return False
                      laterList = window.lvImages.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
                      ' Closing the window lets Main.Main return, which ends Answering.
                      window.Close()
                      Return True
                  End Function)
        ' A start on the day of installation shows day 0 of the 15-day trial.
        Assert.Equal("uMark Professional 1.2 Trial Day 0 of 15", title)
        Assert.Equal(Today, InstallationDate.Date)
        Assert.Equal(New String() {a, b}, firstList)
        Assert.Equal(New String() {a, b, c}, laterList)
        Assert.Equal("1", GetRegValue(Registry.CurrentUser, "Software\Landaren\uMark Pro", "Tips"))
    End Sub

    <Fact>
    Public Sub SplashOffersExitOnceTheFifteenDaysArePast()
        ' Sixteen days past is beyond the 15-day period.
        InstallationDate = Now.AddDays(-16)
        Dim splash As New frmSplash
        Dim offered As String = Nothing
        Answering(Sub() splash.ShowDialog(),
                  Function(f)
                      ' The handler waits until the button is enabled before reading what it
                      ' offers.
                      If Not splash.btnContinueExit.Enabled Then Return False
                      offered = splash.btnContinueExit.Text
                      splash.Close()
                      Return True
                  End Function)
        Assert.Equal("Exit", offered)
        Assert.Equal("Your evaluation period has expired", splash.lblEvalDays.Text)
    End Sub
End Class
