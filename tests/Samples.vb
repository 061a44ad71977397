Imports System.Drawing.Imaging
Imports System.IO
Imports Microsoft.Win32

''' <summary>Test helper: source images on disk, and the main window open on them.</summary>
Public Module Samples
    Public Function NewFolder() As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "umark-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(path)
        Return path
    End Function

    ''' <summary>Writes a grey image of the given size and format and returns its path.</summary>
    Public Function Picture(ByVal folder As String, ByVal name As String, ByVal width As Integer, ByVal height As Integer, ByVal format As ImageFormat) As String
        Dim path As String = IO.Path.Combine(folder, name)
        Using bmp As New Bitmap(width, height)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.Gray)
            End Using
            bmp.Save(path, format)
        End Using
        Return path
    End Function

    ''' <summary>The main window of a trial user on day 0, with tips off, listing the images.</summary>
    Public Function OpenWindow(ByVal ParamArray images() As String) As frmMain
        InstallationDate = Today
        SetRegValue(Registry.CurrentUser, "Software\Landaren\uMark Pro", "Tips", "0")
        FilesToLoad = images
        Dim window As New frmMain
        window.Show()
        Application.DoEvents()
        Return window
    End Function
End Module
