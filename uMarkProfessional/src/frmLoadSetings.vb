' Lets the user pick or delete a saved settings file of one of two kinds, text or logo, kept under
' Settings\Text or Settings\Logo beside the executable. The shared Mode chooses the folder. Load
' lists that folder's files by name without extension and sets LoadFileType to "Text" or "Logo" to
' match. The chosen name goes back through LoadFileName, which is an empty string after Cancel.
' The list is built only on Load and after a delete, so Mode must be set before the form loads.
Partial Public Class frmLoadSetings
    Inherits System.Windows.Forms.Form

    Private Shared _Instance As frmLoadSetings
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Shared ReadOnly Property Instance() As frmLoadSetings
        Get
            If _Instance Is Nothing Then
                _Instance = New frmLoadSetings()
            ElseIf _Instance.IsDisposed Then
                _Instance = New frmLoadSetings()
            End If

            Return _Instance
        End Get
    End Property

    '-------------------------------------------------------------------------------
    ' Type-Safe .Mode Property
    '-------------------------------------------------------------------------------
    'Note the use of a shared variable for .Mode
    ' that is so the value will be transfered from instance to instance
    '-------------------------------------------------------------------------------
    Public Enum LoadMode
        Text = 1
        Logo = 2
    End Enum
    ''' <summary>
    ''' This is a plain Integer, so until Mode is set it is 0, which matches neither LoadMode value;
    ''' Load then shows an empty list and leaves LoadFileType unchanged.
    ''' </summary>
    Private Shared _Mode As Integer
    Public Shared Property Mode() As LoadMode
        Get
            Return _Mode
        End Get
        Set(ByVal Value As LoadMode)
            _Mode = Value
        End Set
    End Property
    Private Sub frmLoadSetings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChecknExit()
        lbSettings.Items.Clear()
        Dim sFile As String
        Dim sFilePath As String
        Dim sFiles() As String
        If _Mode = LoadMode.Text Then
            LoadFileType = "Text"
            ' GetFiles throws if the folder does not exist, and it returns every file in it,
            ' whatever its extension.
            sFiles = System.IO.Directory.GetFiles(Application.StartupPath & "\Settings\Text")
            For Each sFilePath In sFiles
                sFile = System.IO.Path.GetFileNameWithoutExtension(sFilePath)
                lbSettings.Items.Add(sFile)
            Next
        ElseIf _Mode = LoadMode.Logo Then
            LoadFileType = "Logo"
            sFiles = IO.Directory.GetFiles(Application.StartupPath & "\Settings\Logo")
            For Each sFilePath In sFiles
                sFile = System.IO.Path.GetFileNameWithoutExtension(sFilePath)
                lbSettings.Items.Add(sFile)
            Next
        End If
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        ' SelectedIndex is -1 when nothing is chosen; the form stays open so the user can still
        ' pick one.
        If lbSettings.SelectedIndex = -1 Then
            MsgBox("Please select a setting to load", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Only the bare name is passed back, so the reader of LoadFileName must rebuild the folder
        ' and extension from LoadFileType.
        LoadFileName = lbSettings.SelectedItem
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        LoadFileName = ""
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A name left by an earlier Load may be the one deleted, so only Load sets it again.
        LoadFileName = ""
        If _Mode = LoadMode.Text Then
            ' Listed names have their extension stripped, so the path is rebuilt by appending .ust
            ' here and .usl for logos. The list is then reloaded from disk rather than edited in
            ' place.
            IO.File.Delete(Application.StartupPath & "\Settings\Text\" & lbSettings.SelectedItem & ".ust")
            LoadFileType = "Text"
            lbSettings.Items.Clear()
            Dim sFile As String
            Dim sFilePath As String
            Dim sFiles() As String
            sFiles = System.IO.Directory.GetFiles(Application.StartupPath & "\Settings\Text")
            For Each sFilePath In sFiles
                sFile = System.IO.Path.GetFileNameWithoutExtension(sFilePath)
                lbSettings.Items.Add(sFile)
            Next
        ElseIf _Mode = LoadMode.Logo Then
            IO.File.Delete(Application.StartupPath & "\Settings\Logo\" & lbSettings.SelectedItem & ".usl")
            LoadFileType = "Logo"
            lbSettings.Items.Clear()
            Dim sFile As String
            Dim sFilePath As String
            Dim sFiles() As String
            sFiles = IO.Directory.GetFiles(Application.StartupPath & "\Settings\Logo")
            For Each sFilePath In sFiles
                sFile = System.IO.Path.GetFileNameWithoutExtension(sFilePath)
                lbSettings.Items.Add(sFile)
            Next
        End If
    End Sub
End Class
