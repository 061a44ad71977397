' Stand-in for the Skybound VisualStyles library, which no package registry serves. It keeps
' the calls the forms make: Windows Forms' own visual styles are switched on, and the
' per-control setting is only recorded.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Skybound.VisualStyles
    Public Class VisualStyleProvider
        Inherits Component

        Private ReadOnly Support As New Hashtable

        Public Shared Sub EnableVisualStyles()
            Application.EnableVisualStyles()
        End Sub

        Public Sub SetVisualStyleSupport(ByVal control As Control, ByVal value As Boolean)
            Support(control) = value
        End Sub
    End Class
End Namespace
