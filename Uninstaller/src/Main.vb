' Removes what an installer registered. For each of seven image extensions it reads the file-type
' name stored under that extension's key, then deletes a shell verb subkey beneath that type. It
' then deletes a per-user settings key, a licence file and the files in two presets folders. Every
' registry step goes through helpers that swallow all exceptions, so a missing key or denied
' access is skipped and the later steps still run.
Option Strict Off
Option Explicit On
Imports System
Imports Microsoft.Win32
Module Main
	Sub main()

        Dim strContextKey As String
        ' The extension key's default value names its file type, and the verb path is built as
        ' that name plus "\shell\...". If the extension key is absent the result is Nothing, which
        ' concatenates as an empty string.
        strContextKey = GetRegValue(Registry.ClassesRoot, ".bmp", "")
        DeleteRegKey(Registry.ClassesRoot, strContextKey & "\shell\Add Watermark")

        strContextKey = GetRegValue(Registry.ClassesRoot, ".jpg", "")
        DeleteRegKey(Registry.ClassesRoot, strContextKey & "\shell\Add Watermark")

        strContextKey = GetRegValue(Registry.ClassesRoot, ".jpeg", "")
        DeleteRegKey(Registry.ClassesRoot, strContextKey & "\shell\Add Watermark")

        strContextKey = GetRegValue(Registry.ClassesRoot, ".gif", "")
        DeleteRegKey(Registry.ClassesRoot, strContextKey & "\shell\Add Watermark")

        strContextKey = GetRegValue(Registry.ClassesRoot, ".png", "")
        DeleteRegKey(Registry.ClassesRoot, strContextKey & "\shell\Add Watermark")

        strContextKey = GetRegValue(Registry.ClassesRoot, ".tif", "")
        DeleteRegKey(Registry.ClassesRoot, strContextKey & "\shell\Add Watermark")

        strContextKey = GetRegValue(Registry.ClassesRoot, ".tiff", "")
        DeleteRegKey(Registry.ClassesRoot, strContextKey & "\shell\Add Watermark")


        ' DeleteSubKeyTree removes the whole per-user settings key together with every subkey
        ' under it.
        DeleteRegKey(Registry.CurrentUser, "Software\Landaren\uMark Pro")


        ' The licence file is looked for in the folder of the running executable, not in the
        ' current directory.
        If System.IO.File.Exists(Application.StartupPath & "\uMarkLicense.ulc") Then System.IO.File.Delete(Application.StartupPath & "\uMarkLicense.ulc")

        Dim strFile As String
        ' Only files directly inside each presets folder are deleted. Subfolders and the folders
        ' themselves remain, and a folder that was never made is skipped.
        If System.IO.Directory.Exists(Application.StartupPath & "\Settings\Text") Then
            For Each strFile In System.IO.Directory.GetFiles(Application.StartupPath & "\Settings\Text")
                System.IO.File.Delete(strFile)
            Next
        End If
        If System.IO.Directory.Exists(Application.StartupPath & "\Settings\Logo") Then
            For Each strFile In System.IO.Directory.GetFiles(Application.StartupPath & "\Settings\Logo")
                System.IO.File.Delete(strFile)
            Next
        End If

	End Sub
	Sub SetRegValue(ByVal HKey As Microsoft.Win32.RegistryKey, ByVal SubKey As String, ByVal ValueName As String, ByVal ValueData As String)
		
		Dim TempKey As Microsoft.Win32.RegistryKey
		
		Try 
			' CreateSubKey opens the key for writing, or creates it if absent. Any failure,
			' including in SetValue, is ignored.
			TempKey = HKey.CreateSubKey(SubKey)
			TempKey.SetValue(ValueName, ValueData)
			TempKey = Nothing
		Catch ex As Exception
		End Try
		
	End Sub
	
	Function GetRegValue(ByVal HKey As Microsoft.Win32.RegistryKey, ByVal SubKey As String, ByVal ValueName As String) As String
		Try
			Dim TempKey As Microsoft.Win32.RegistryKey
			' OpenSubKey opens the key for reading and creates nothing. An absent key, or any
			' other failure, leaves the result Nothing.
			TempKey = HKey.OpenSubKey(SubKey)
			' An empty ValueName reads the key's default value. Option Strict Off lets the
			' returned Object convert to String implicitly.
			GetRegValue = TempKey.GetValue(ValueName)
			TempKey.Close()
		Catch ex As Exception
		End Try
		
	End Function
	
	Sub DeleteRegKey(ByVal HKey As Microsoft.Win32.RegistryKey, ByVal SubKey As String)
		Try 
			' Opening the key first tests that it exists, because DeleteSubKeyTree throws when the
			' subkey is absent.
			Dim TempKey As Microsoft.Win32.RegistryKey = HKey.OpenSubKey(SubKey)
			If Not TempKey Is Nothing Then
				TempKey.Close()
				HKey.DeleteSubKeyTree(SubKey)
			End If
		Catch ex As Exception
		End Try
		
	End Sub
	
End Module
