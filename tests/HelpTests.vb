Imports System.Drawing.Imaging
Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

Public Class HelpTests
    ''' <summary>
    ''' This is the same per-user key the uninstaller deletes.
    ''' </summary>
    Private Const Key As String = "Software\Landaren\uMark Pro"

    <Fact>
    Public Sub ExplorerContextMenuItemAddsAndRemovesTheAddWatermarkCommand()
        Dim picture As String = Samples.Picture(NewFolder(), "a.png", 20, 20, ImageFormat.Png)
        Dim window As frmMain = OpenWindow(picture)
        ' Checked is forced off first so that this click adds the entry, whatever an earlier run
        ' left.
        window.MenuItem43.Checked = False
        window.MenuItem43.PerformClick()
        ' The command lives under the type key that the extension's default value names, not under
        ' ".jpg" itself.
        Dim jpegType As String = GetRegValue(Registry.ClassesRoot, ".jpg", "")
        ' The command is expected as the quoted program path followed by a quoted "%1".
        Assert.Equal("""" & Application.ExecutablePath & """ ""%1""", GetRegValue(Registry.ClassesRoot, jpegType & "\shell\Add Watermark\command", ""))
        Assert.Equal("1", GetRegValue(Registry.CurrentUser, Key, "Add"))
        ' A window opened afterwards must read Add = "1" and start with the item checked.
        Dim nextStart As frmMain = OpenWindow(picture)
        Assert.True(nextStart.MenuItem43.Checked)
        nextStart.Close()

        ' The second click removes the whole "Add Watermark" key and records "0".
        window.MenuItem43.PerformClick()
        Assert.Null(Registry.ClassesRoot.OpenSubKey(jpegType & "\shell\Add Watermark"))
        Assert.Equal("0", GetRegValue(Registry.CurrentUser, Key, "Add"))
        window.Close()
    End Sub

    <Fact>
    Public Sub TipsMoveOnToAnotherTipOfTheFileAndRememberTheStartupChoice()
        ' htTips is emptied and refilled through the private shared ReadTips, so the tips come
        ' from Tips.xml as at a fresh start.
        htTips.Clear()
        GetType(frmMain).Assembly.GetType("uMark_Professional.Main").GetMethod("ReadTips", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing)
        Dim window As frmMain = OpenWindow(Picture(NewFolder(), "a.png", 20, 20, ImageFormat.Png))
        ' OpenWindow stored "0", so "1" is set here. The "0" checked at the end can then only come
        ' from the unchecked Startup box.
        SetRegValue(Registry.CurrentUser, Key, "Tips", "1")
        Dim first As String = Nothing, second As String = Nothing
        Answering(Sub() window.MenuItem54.PerformClick(),
                  Function(f)
                      Dim tips As frmTips = TryCast(f, frmTips)
                      If tips Is Nothing Then Return False
                      first = tips.lblTip.Text
                      tips.chkStartup.Checked = False
                      ' Next is pressed inside the handler, so both texts come from the same
                      ' dialog.
                      tips.btnNextTip.PerformClick()
                      second = tips.lblTip.Text
                      tips.Close()
                      Return True
                  End Function)
        ' Both texts must be the text of some Tip element in the program's Tips.xml, and they must
        ' differ.
        Dim fileTips As IEnumerable(Of String) = XDocument.Load(Path.Combine(Application.StartupPath, "Tips.xml")).Descendants("Tip").Select(Function(t) t.Value)
        Assert.Contains(first, fileTips)
        Assert.Contains(second, fileTips)
        Assert.NotEqual(first, second)
        Assert.Equal("0", GetRegValue(Registry.CurrentUser, Key, "Tips"))
        window.Close()
    End Sub

    <Fact>
    Public Sub CheckLatestVersionOffersTheDownloadOnlyWhenTheServiceNamesAnotherVersion()
        Dim list As String = Path.Combine(Application.StartupPath, "LatestVersions.txt")
        Dim window As frmMain = OpenWindow(Picture(NewFolder(), "a.png", 20, 20, ImageFormat.Png))
        Try
            File.WriteAllText(list, "uMark Professional=1.2")
            Answering(Sub() window.MenuItem58.PerformClick(), Reply(DialogResult.OK))
            Assert.Equal("No updates available. You are having the most recent version of uMark Professional.", Messages.Single())
            ' Any other version must offer the download. The offer is answered No, so nothing is
            ' opened.
            File.WriteAllText(list, "uMark Professional=1.3")
            Answering(Sub() window.MenuItem58.PerformClick(), Reply(DialogResult.No))
            Assert.Equal("A new version of uMark Professional is available. Would you like to download it now?", Messages.Single())
        Finally
            ' The list is restored in Finally, so later tests see 1.2 even when an assertion here
            ' fails.
            File.WriteAllText(list, "uMark Professional=1.2" & vbLf)
            window.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AboutNamesTheProductAndItsVersion()
        Dim window As frmMain = OpenWindow(Picture(NewFolder(), "a.png", 20, 20, ImageFormat.Png))
        Dim version As String = Nothing
        Answering(Sub() window.MenuItem50.PerformClick(),
                  Function(f)
                      Dim about As frmAbout = TryCast(f, frmAbout)
                      If about Is Nothing Then Return False
                      version = about.lblProduct.Text & " " & about.lblVersion.Text
                      about.btnOK.PerformClick()
                      Return True
                  End Function)
        Assert.Equal("uMark Professional Version 1.2", version)
        window.Close()
    End Sub
End Class
