' Declares the main form's child controls, dialogs, menus and status bar panels as Friend
' WithEvents fields, along with private fields for a preview image, click-mode flags, move
' coordinates and integer size differences. No methods are declared here, so the fields only carry
' state, and a Handles clause can bind to the events of any WithEvents field. Option Strict Off
' allows late binding and implicit narrowing conversions in the class, so type mismatches there
' show up at run time rather than at compile time.
Option Strict Off
Option Explicit On 
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Friend makes each of these fields reachable from any code in the same assembly. WithEvents
    ''' lets Handles clauses attach to the object's events, and assigning a new object to the field
    ''' moves those handlers to the new object automatically.
    ''' </summary>
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog

    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tpOptions As System.Windows.Forms.TabPage
    Friend WithEvents txtLogoHSpacing As System.Windows.Forms.TextBox
    Friend WithEvents txtLogoVSpacing As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents btnFullScreen As System.Windows.Forms.Button
    Friend WithEvents nudJPGQuality As System.Windows.Forms.NumericUpDown
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents lblJPGQuality As System.Windows.Forms.Label
    Friend WithEvents MenuItem60 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem59 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem58 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem57 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem56 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem55 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem54 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem53 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem52 As System.Windows.Forms.MenuItem
    Friend WithEvents picPreview As System.Windows.Forms.PictureBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents lblTextOpacity As System.Windows.Forms.Label
    Friend WithEvents btnFont As System.Windows.Forms.Button
    Friend WithEvents MenuItem51 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem50 As System.Windows.Forms.MenuItem
    Friend WithEvents btnSpecialChar As System.Windows.Forms.Button
    Friend WithEvents MenuItem49 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem48 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem47 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem46 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem45 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem44 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' This type comes from an assembly outside System.Windows.Forms, so the project needs a
    ''' reference to that assembly for this declaration to compile.
    ''' </summary>
    Friend WithEvents VisualStyleProvider1 As Skybound.VisualStyles.VisualStyleProvider
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents sbPnlLogoSettingName As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents sbPnlTextSettingName As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents conmnuLogoRotate As System.Windows.Forms.ContextMenu
    Friend WithEvents txtLogoX As System.Windows.Forms.TextBox
    Friend WithEvents txtSavePath As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents txtLogoY As System.Windows.Forms.TextBox
    Friend WithEvents chkLogoHTiling As System.Windows.Forms.CheckBox
    Friend WithEvents chkLogoVTiling As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItem40 As System.Windows.Forms.MenuItem
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents conmnuImages As System.Windows.Forms.ContextMenu
    Friend WithEvents nudLogoRotateDegree As System.Windows.Forms.NumericUpDown
    Friend WithEvents picLogoRotate As System.Windows.Forms.PictureBox
    Friend WithEvents btnPresetLogoRotate As System.Windows.Forms.Button
    Friend WithEvents MenuItem39 As System.Windows.Forms.MenuItem
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents MenuItem38 As System.Windows.Forms.MenuItem
    Friend WithEvents rbCustomLogo As System.Windows.Forms.RadioButton
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents rbPresetLogo As System.Windows.Forms.RadioButton
    Friend WithEvents btnLogoPosition As System.Windows.Forms.Button
    Friend WithEvents btnUpLogo As System.Windows.Forms.Button
    Friend WithEvents btnLeftLogo As System.Windows.Forms.Button
    Friend WithEvents btnRightLogo As System.Windows.Forms.Button
    Friend WithEvents btnDownLogo As System.Windows.Forms.Button
    Friend WithEvents txtMoveLogo As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkTransColor As System.Windows.Forms.CheckBox
    Friend WithEvents cmbOutputFormat As System.Windows.Forms.ComboBox
    Friend WithEvents MenuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents btnPickTransColor As System.Windows.Forms.Button
    Friend WithEvents lblTransColor As System.Windows.Forms.Label
    Friend WithEvents tbLogoOpacity As System.Windows.Forms.TrackBar
    Friend WithEvents lblLogoOpacity As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents chkRename As System.Windows.Forms.CheckBox
    Friend WithEvents txtLogoPath As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtMove As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnRight As System.Windows.Forms.Button
    Friend WithEvents btnLeft As System.Windows.Forms.Button
    Friend WithEvents btnFormatOption As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents miFullScreen As System.Windows.Forms.MenuItem
    Friend WithEvents conmnuFullScreen As System.Windows.Forms.ContextMenu
    Friend WithEvents btnPosition As System.Windows.Forms.Button
    Friend WithEvents rbPreset As System.Windows.Forms.RadioButton
    Friend WithEvents rbCustom As System.Windows.Forms.RadioButton
    Friend WithEvents lblVSpacing As System.Windows.Forms.Label
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents lblHSpacing As System.Windows.Forms.Label
    Friend WithEvents txtVSpacing As System.Windows.Forms.TextBox
    Friend WithEvents txtHSpacing As System.Windows.Forms.TextBox
    Friend WithEvents lblRenameFormat As System.Windows.Forms.Label
    Friend WithEvents chkVTiling As System.Windows.Forms.CheckBox
    Friend WithEvents chkHTiling As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents tpText As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents Preview As System.Windows.Forms.TabPage
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents conmnuDegrees As System.Windows.Forms.ContextMenu
    Friend WithEvents tpLogo As System.Windows.Forms.TabPage
    Friend WithEvents tpImages As System.Windows.Forms.TabPage
    Friend WithEvents ImagePath As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lvImages As System.Windows.Forms.ListView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnAddImages As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents nudRotateDegree As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnRemoveAll As System.Windows.Forms.Button
    Friend WithEvents pnlPreview As System.Windows.Forms.Panel
    Friend WithEvents hsbar As System.Windows.Forms.HScrollBar
    Friend WithEvents picRotate As System.Windows.Forms.PictureBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents vsbar As System.Windows.Forms.VScrollBar
    Friend WithEvents sbPnlImageName As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbPnlImageDimensions As System.Windows.Forms.StatusBarPanel
    Friend WithEvents txtTextY As System.Windows.Forms.TextBox
    Friend WithEvents sbMain As System.Windows.Forms.StatusBar
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents chkShadow As System.Windows.Forms.CheckBox
    Friend WithEvents txtTextX As System.Windows.Forms.TextBox
    Friend WithEvents btnShadowColor As System.Windows.Forms.Button
    Friend WithEvents btnNext1 As System.Windows.Forms.Button
    Friend WithEvents lblShadowColor As System.Windows.Forms.Label
    Friend WithEvents lblTextColor As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents trkBarTextOpacity As System.Windows.Forms.TrackBar
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents txtRenameFormat As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents chkResize As System.Windows.Forms.CheckBox
    Friend WithEvents rbResizePercentage As System.Windows.Forms.RadioButton
    Friend WithEvents rbResizeAbsolute As System.Windows.Forms.RadioButton
    Friend WithEvents chkNoResizeSmallImage As System.Windows.Forms.CheckBox
    Friend WithEvents chkAspectRatio As System.Windows.Forms.CheckBox
    Friend WithEvents conmnuRenameMacros As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents lblSavePath As System.Windows.Forms.Label
    Friend WithEvents txtAbsoluteH As System.Windows.Forms.TextBox
    Friend WithEvents txtAbsoluteW As System.Windows.Forms.TextBox
    Friend WithEvents txtPercentageH As System.Windows.Forms.TextBox
    Friend WithEvents txtPercentageW As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnInfo As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button

#End Region

    ''' <summary>
    ''' Starts as Nothing, so any reader must handle the case where no preview image has been
    ''' assigned yet. Image implements IDisposable, so the image held here keeps its unmanaged
    ''' resources until it is disposed.
    ''' </summary>
    Private PreviewImage As Image
    ''' <summary>
    ''' Like every Boolean field declared below, this starts False when the form object is
    ''' constructed, so it reads as not ready until code sets it True.
    ''' </summary>
    Private CanLoad As Boolean 'indicate whether it is ready to load anything from the main form
    ''' <summary>
    ''' bText and bLogo are two independent Booleans, so nothing in these declarations stops both
    ''' from being True, or both False, at the same time.
    ''' </summary>
    Private bText As Boolean 'indicate whether the click mode is text
    Private bLogo As Boolean 'indicate whether the click mode is logo
    ''' <summary>
    ''' Starts at 0 before any assignment.
    ''' </summary>
    Private PreviewMode As Integer 'indicate which preview image to show
    ''' <summary>
    ''' MoveX and MoveY also start at 0, so they hold no recorded position until code assigns them.
    ''' </summary>
    Private MoveFlag As Boolean 'indicate the preview image has been moved.
    Private MoveX As Integer 'to save the last x coordinate when preview has been moved
    Private MoveY As Integer 'to save the las y coordinate when preview has been moved
    ''' <summary>
    ''' These Integer differences start at 0, and each keeps that value until code computes it.
    ''' </summary>
    Private TabHDiff As Integer 'difference between original tab control and new tab control
    Private Tab2WDiff As Integer 'difference between original tab control 2 and new tab control 2
    Private PnlWDiff As Integer 'difference between the original preview panel and the new preview panel
    Private PnlHDiff As Integer 'difference between the original preview panel and the new preview panel
    Private VSBarLDiff As Integer 'difference between the original VScroll and the new
    Private HSBarTDiff As Integer
    Private LVHDiff As Integer
    Private BtnTDiff As Integer

    ''' <summary>
    ''' Private Shared means the whole frmMain class has one slot rather than one per form object,
    ''' and only code inside frmMain can read or set it. It is Nothing until assigned.
    ''' </summary>
    Private Shared _Instance As frmMain
    ''' <summary>
    ''' Typed as the IContainer interface and starts as Nothing, so calling a member on it before it
    ''' is assigned throws a NullReferenceException.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

End Class
