Imports System.Reflection

''' <summary>
''' Test helper: answers the forms the program opens while an action runs on the test's thread,
''' the way a user would. On every tick the next answer is offered the newest form that opened
''' since the action began; it returns True once it has dealt with that form.
''' </summary>
Public Module Dialogs
    Public ReadOnly Messages As New List(Of String)

    Public Sub Answering(ByVal action As Action, ByVal ParamArray answers() As Func(Of Form, Boolean))
        Dim pending As New Queue(Of Func(Of Form, Boolean))(answers)
        Dim done As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        Dim started As Date = Now
        Dim ticker As New Timer With {.Interval = 50}
        AddHandler ticker.Tick,
            Sub()
                Dim newest As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso Not done.Contains(f))
                If newest Is Nothing Then Return
                If MessageText(newest) IsNot Nothing AndAlso Not Messages.Contains(MessageText(newest)) Then Messages.Add(MessageText(newest))
                If pending.Count > 0 AndAlso Now - started < TimeSpan.FromSeconds(30) Then
                    If pending.Peek()(newest) Then pending.Dequeue() : done.Add(newest)
                Else
                    ' Nothing is left to answer it with: close it, so the action ends and the test fails.
                    done.Add(newest) : newest.Close()
                End If
            End Sub
        Messages.Clear()
        ticker.Start()
        Try
            action()
        Finally
            ticker.Dispose()
        End Try
        Assert.Empty(pending)
    End Sub

    ''' <summary>The text of a message box, or Nothing for any other form.</summary>
    Public Function MessageText(ByVal f As Form) As String
        Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If field Is Nothing Then Return Nothing
        Return CStr(field.GetValue(f))
    End Function

    ''' <summary>Answers a message box.</summary>
    Public Function Reply(ByVal result As DialogResult) As Func(Of Form, Boolean)
        Return Function(f)
                   If MessageText(f) Is Nothing Then Return False
                   f.DialogResult = result
                   Return True
               End Function
    End Function

    ''' <summary>Types into an input box and presses OK, or Cancel when text is Nothing.</summary>
    Public Function Type(ByVal text As String) As Func(Of Form, Boolean)
        Return Function(f)
                   If f.GetType() IsNot GetType(Form) Then Return False
                   If text Is Nothing Then f.DialogResult = DialogResult.Cancel : Return True
                   f.Controls.OfType(Of TextBox)().First().Text = text
                   f.DialogResult = DialogResult.OK
                   Return True
               End Function
    End Function

    ''' <summary>Clicks a button of a form of type T once it is enabled.</summary>
    Public Function Press(Of T As Form)(ByVal button As Func(Of T, Button)) As Func(Of Form, Boolean)
        Return Function(f)
                   If Not TypeOf f Is T OrElse Not button(CType(f, T)).Enabled Then Return False
                   button(CType(f, T)).PerformClick()
                   Return True
               End Function
    End Function
End Module
