#Region " Option Statements "

Option Strict On
Option Explicit On 

#End Region

#Region " Imports "

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports Microsoft.Win32

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

End Class
