Imports System.IO
Imports Microsoft.Win32

Public Class UninstallerTests
    <Fact>
    Public Sub UninstallerRemovesTheContextMenuSettingsLicenceAndPresetsButKeepsTheFolders()
        AddToExplorer()
        SetRegValue(Registry.CurrentUser, "Software\Landaren\uMark Pro", "Tips", "1")
        Dim folder As String = Application.StartupPath
        File.WriteAllText(Path.Combine(folder, "uMarkLicense.ulc"), "licence")
        File.WriteAllText(Path.Combine(folder, "Settings/Text/a.ust"), "<TextSettings/>")
        File.WriteAllText(Path.Combine(folder, "Settings/Logo/b.usl"), "<LogoSettings/>")

        ' The built Uninstaller.exe lies beside the program, as installed. Its entry point runs in
        ' this process, so that the test reads the registry as the uninstaller left it.
        Reflection.Assembly.LoadFrom(Path.Combine(folder, "Uninstaller.exe")).EntryPoint.Invoke(Nothing, Nothing)

        For Each extension As String In New String() {".jpg", ".png"}
            Assert.Null(Registry.ClassesRoot.OpenSubKey(GetRegValue(Registry.ClassesRoot, extension, "") & "\shell\Add Watermark"))
        Next
        Assert.Null(Registry.CurrentUser.OpenSubKey("Software\Landaren\uMark Pro"))
        Assert.False(File.Exists(Path.Combine(folder, "uMarkLicense.ulc")))
        Assert.Empty(Directory.GetFiles(Path.Combine(folder, "Settings/Text")))
        Assert.Empty(Directory.GetFiles(Path.Combine(folder, "Settings/Logo")))

        ' A user who never saved a text preset has no Text folder: the logo presets still go.
        Directory.Delete(Path.Combine(folder, "Settings/Text"))
        Try
            File.WriteAllText(Path.Combine(folder, "Settings/Logo/c.usl"), "<LogoSettings/>")
            Reflection.Assembly.LoadFrom(Path.Combine(folder, "Uninstaller.exe")).EntryPoint.Invoke(Nothing, Nothing)
            Assert.Empty(Directory.GetFiles(Path.Combine(folder, "Settings/Logo")))
        Finally
            Directory.CreateDirectory(Path.Combine(folder, "Settings/Text"))
        End Try
    End Sub
End Class
