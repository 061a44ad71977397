''' <summary>
''' Lets the user pick one character from codes 127 to 255 and returns it through Main.SpecialChar.
''' OK or double-click with exactly one selected item stores its text, while Cancel or any other
''' selection count stores an empty string.
''' </summary>
Public Class frmSpecialChar

    Private Sub frmSpecialChar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Main.ChecknExit()

        'Create a list of all special characters.
        'Other characters will display as Little Boxes
        lvChars.Items.Clear()
        Dim i As Integer
        ' Chr converts each code through the system's ANSI code page, so the glyphs shown depend
        ' on that setting.
        For i = 127 To 255
            lvChars.Items.Add(Chr(i))
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Zero or several selected items both fall through to the empty result.
        If lvChars.SelectedItems.Count = 1 Then
            Main.SpecialChar = lvChars.SelectedItems(0).Text()
        Else
            Main.SpecialChar = ""
        End If
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Main.SpecialChar = ""
        Close()
    End Sub

    Private Sub lvChars_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvChars.DoubleClick
        If lvChars.SelectedItems.Count = 1 Then
            ' Same rule as OK, so both paths return identical results.
            Main.SpecialChar = lvChars.SelectedItems(0).Text()
        Else
            Main.SpecialChar = ""
        End If
        Close()
    End Sub

End Class
