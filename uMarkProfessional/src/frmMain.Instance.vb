Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Shared access point that creates a frmMain on first use and hands back the same one
    ''' afterwards, so every caller works with one window.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As frmMain
        Get
            If _Instance Is Nothing Then
                _Instance = New frmMain
            ElseIf _Instance.IsDisposed Then
                ' A closed form is disposed and cannot be shown again, so a fresh form replaces
                ' it; settings held by the old instance are lost.
                _Instance = New frmMain
            End If
            Return _Instance
        End Get
    End Property
    ''' <summary>
    ''' Public, so a form made with New is separate from the one held by Instance.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only on an explicit Dispose call; during finalization other
        ' managed objects may already be gone.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths so the base form always releases its window handle and child
        ' controls.
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
