Imports System.IO
Imports System.Resources
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem28 = New System.Windows.Forms.MenuItem()
        Me.MenuItem29 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem36 = New System.Windows.Forms.MenuItem()
        Me.MenuItem44 = New System.Windows.Forms.MenuItem()
        Me.MenuItem45 = New System.Windows.Forms.MenuItem()
        Me.MenuItem46 = New System.Windows.Forms.MenuItem()
        Me.MenuItem38 = New System.Windows.Forms.MenuItem()
        Me.MenuItem30 = New System.Windows.Forms.MenuItem()
        Me.MenuItem31 = New System.Windows.Forms.MenuItem()
        Me.MenuItem32 = New System.Windows.Forms.MenuItem()
        Me.MenuItem33 = New System.Windows.Forms.MenuItem()
        Me.MenuItem34 = New System.Windows.Forms.MenuItem()
        Me.MenuItem35 = New System.Windows.Forms.MenuItem()
        Me.MenuItem37 = New System.Windows.Forms.MenuItem()
        Me.MenuItem43 = New System.Windows.Forms.MenuItem()
        Me.MenuItem39 = New System.Windows.Forms.MenuItem()
        Me.MenuItem53 = New System.Windows.Forms.MenuItem()
        Me.MenuItem54 = New System.Windows.Forms.MenuItem()
        Me.MenuItem55 = New System.Windows.Forms.MenuItem()
        Me.MenuItem56 = New System.Windows.Forms.MenuItem()
        Me.MenuItem51 = New System.Windows.Forms.MenuItem()
        Me.MenuItem57 = New System.Windows.Forms.MenuItem()
        Me.MenuItem52 = New System.Windows.Forms.MenuItem()
        Me.MenuItem58 = New System.Windows.Forms.MenuItem()
        Me.MenuItem50 = New System.Windows.Forms.MenuItem()
        Me.MenuItem59 = New System.Windows.Forms.MenuItem()
        Me.MenuItem60 = New System.Windows.Forms.MenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpImages = New System.Windows.Forms.TabPage()
        Me.btnNext1 = New System.Windows.Forms.Button()
        Me.btnRemoveAll = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnAddImages = New System.Windows.Forms.Button()
        Me.lvImages = New System.Windows.Forms.ListView()
        Me.ImagePath = New System.Windows.Forms.ColumnHeader()
        Me.conmnuImages = New System.Windows.Forms.ContextMenu()
        Me.MenuItem40 = New System.Windows.Forms.MenuItem()
        Me.MenuItem41 = New System.Windows.Forms.MenuItem()
        Me.MenuItem42 = New System.Windows.Forms.MenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tpText = New System.Windows.Forms.TabPage()
        Me.btnSpecialChar = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtMove = New System.Windows.Forms.TextBox()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnRight = New System.Windows.Forms.Button()
        Me.btnLeft = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnPosition = New System.Windows.Forms.Button()
        Me.rbPreset = New System.Windows.Forms.RadioButton()
        Me.rbCustom = New System.Windows.Forms.RadioButton()
        Me.txtVSpacing = New System.Windows.Forms.TextBox()
        Me.txtHSpacing = New System.Windows.Forms.TextBox()
        Me.lblVSpacing = New System.Windows.Forms.Label()
        Me.lblHSpacing = New System.Windows.Forms.Label()
        Me.chkVTiling = New System.Windows.Forms.CheckBox()
        Me.chkHTiling = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.conmnuDegrees = New System.Windows.Forms.ContextMenu()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.picRotate = New System.Windows.Forms.PictureBox()
        Me.nudRotateDegree = New System.Windows.Forms.NumericUpDown()
        Me.txtTextY = New System.Windows.Forms.TextBox()
        Me.txtTextX = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnFont = New System.Windows.Forms.Button()
        Me.lblTextOpacity = New System.Windows.Forms.Label()
        Me.trkBarTextOpacity = New System.Windows.Forms.TrackBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTextColor = New System.Windows.Forms.Label()
        Me.btnShadowColor = New System.Windows.Forms.Button()
        Me.lblShadowColor = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chkShadow = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tpLogo = New System.Windows.Forms.TabPage()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtMoveLogo = New System.Windows.Forms.TextBox()
        Me.btnDownLogo = New System.Windows.Forms.Button()
        Me.btnRightLogo = New System.Windows.Forms.Button()
        Me.btnLeftLogo = New System.Windows.Forms.Button()
        Me.btnUpLogo = New System.Windows.Forms.Button()
        Me.btnLogoPosition = New System.Windows.Forms.Button()
        Me.rbPresetLogo = New System.Windows.Forms.RadioButton()
        Me.rbCustomLogo = New System.Windows.Forms.RadioButton()
        Me.txtLogoVSpacing = New System.Windows.Forms.TextBox()
        Me.txtLogoHSpacing = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkLogoVTiling = New System.Windows.Forms.CheckBox()
        Me.chkLogoHTiling = New System.Windows.Forms.CheckBox()
        Me.btnPresetLogoRotate = New System.Windows.Forms.Button()
        Me.conmnuLogoRotate = New System.Windows.Forms.ContextMenu()
        Me.MenuItem15 = New System.Windows.Forms.MenuItem()
        Me.MenuItem16 = New System.Windows.Forms.MenuItem()
        Me.MenuItem17 = New System.Windows.Forms.MenuItem()
        Me.MenuItem18 = New System.Windows.Forms.MenuItem()
        Me.MenuItem19 = New System.Windows.Forms.MenuItem()
        Me.MenuItem20 = New System.Windows.Forms.MenuItem()
        Me.MenuItem21 = New System.Windows.Forms.MenuItem()
        Me.MenuItem22 = New System.Windows.Forms.MenuItem()
        Me.picLogoRotate = New System.Windows.Forms.PictureBox()
        Me.nudLogoRotateDegree = New System.Windows.Forms.NumericUpDown()
        Me.txtLogoY = New System.Windows.Forms.TextBox()
        Me.txtLogoX = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkTransColor = New System.Windows.Forms.CheckBox()
        Me.lblTransColor = New System.Windows.Forms.Label()
        Me.btnPickTransColor = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblLogoOpacity = New System.Windows.Forms.Label()
        Me.tbLogoOpacity = New System.Windows.Forms.TrackBar()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtLogoPath = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tpOptions = New System.Windows.Forms.TabPage()
        Me.lblJPGQuality = New System.Windows.Forms.Label()
        Me.nudJPGQuality = New System.Windows.Forms.NumericUpDown()
        Me.btnInfo = New System.Windows.Forms.Button()
        Me.lblSavePath = New System.Windows.Forms.Label()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.chkAspectRatio = New System.Windows.Forms.CheckBox()
        Me.chkNoResizeSmallImage = New System.Windows.Forms.CheckBox()
        Me.txtAbsoluteH = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtAbsoluteW = New System.Windows.Forms.TextBox()
        Me.rbResizeAbsolute = New System.Windows.Forms.RadioButton()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtPercentageH = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtPercentageW = New System.Windows.Forms.TextBox()
        Me.rbResizePercentage = New System.Windows.Forms.RadioButton()
        Me.chkResize = New System.Windows.Forms.CheckBox()
        Me.btnFormatOption = New System.Windows.Forms.Button()
        Me.conmnuRenameMacros = New System.Windows.Forms.ContextMenu()
        Me.MenuItem13 = New System.Windows.Forms.MenuItem()
        Me.MenuItem14 = New System.Windows.Forms.MenuItem()
        Me.MenuItem23 = New System.Windows.Forms.MenuItem()
        Me.MenuItem24 = New System.Windows.Forms.MenuItem()
        Me.MenuItem25 = New System.Windows.Forms.MenuItem()
        Me.MenuItem26 = New System.Windows.Forms.MenuItem()
        Me.MenuItem27 = New System.Windows.Forms.MenuItem()
        Me.lblRenameFormat = New System.Windows.Forms.Label()
        Me.txtRenameFormat = New System.Windows.Forms.TextBox()
        Me.chkRename = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmbOutputFormat = New System.Windows.Forms.ComboBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtSavePath = New System.Windows.Forms.TextBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.Preview = New System.Windows.Forms.TabPage()
        Me.vsbar = New System.Windows.Forms.VScrollBar()
        Me.hsbar = New System.Windows.Forms.HScrollBar()
        Me.pnlPreview = New System.Windows.Forms.Panel()
        Me.conmnuFullScreen = New System.Windows.Forms.ContextMenu()
        Me.MenuItem49 = New System.Windows.Forms.MenuItem()
        Me.MenuItem48 = New System.Windows.Forms.MenuItem()
        Me.MenuItem47 = New System.Windows.Forms.MenuItem()
        Me.miFullScreen = New System.Windows.Forms.MenuItem()
        Me.picPreview = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.sbMain = New System.Windows.Forms.StatusBar()
        Me.sbPnlImageName = New System.Windows.Forms.StatusBarPanel()
        Me.sbPnlImageDimensions = New System.Windows.Forms.StatusBarPanel()
        Me.sbPnlTextSettingName = New System.Windows.Forms.StatusBarPanel()
        Me.sbPnlLogoSettingName = New System.Windows.Forms.StatusBarPanel()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.VisualStyleProvider1 = New Skybound.VisualStyles.VisualStyleProvider()
        Me.btnFullScreen = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.tpImages.SuspendLayout()
        Me.tpText.SuspendLayout()
        CType(Me.nudRotateDegree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkBarTextOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpLogo.SuspendLayout()
        CType(Me.nudLogoRotateDegree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbLogoOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpOptions.SuspendLayout()
        CType(Me.nudJPGQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.Preview.SuspendLayout()
        Me.pnlPreview.SuspendLayout()
        CType(Me.sbPnlImageName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbPnlImageDimensions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbPnlTextSettingName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbPnlLogoSettingName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem36, Me.MenuItem30, Me.MenuItem39})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem28, Me.MenuItem29, Me.MenuItem3, Me.MenuItem4})
        Me.MenuItem1.Text = "&File"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "&Add Images..."
        '
        'MenuItem28
        '
        Me.MenuItem28.Index = 1
        Me.MenuItem28.Text = "&Remove Selected Image"
        '
        'MenuItem29
        '
        Me.MenuItem29.Index = 2
        Me.MenuItem29.Text = "Re&move All Images"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 3
        Me.MenuItem3.Text = "-"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 4
        Me.MenuItem4.Text = "E&xit"
        '
        'MenuItem36
        '
        Me.MenuItem36.Index = 1
        Me.MenuItem36.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem44, Me.MenuItem45, Me.MenuItem46, Me.MenuItem38})
        Me.MenuItem36.Text = "&View"
        '
        'MenuItem44
        '
        Me.MenuItem44.Index = 0
        Me.MenuItem44.Text = "Fit &Window"
        '
        'MenuItem45
        '
        Me.MenuItem45.Index = 1
        Me.MenuItem45.Text = "Actual Si&ze"
        '
        'MenuItem46
        '
        Me.MenuItem46.Index = 2
        Me.MenuItem46.Text = "-"
        '
        'MenuItem38
        '
        Me.MenuItem38.Index = 3
        Me.MenuItem38.Text = "F&ull Screen"
        '
        'MenuItem30
        '
        Me.MenuItem30.Index = 2
        Me.MenuItem30.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem31, Me.MenuItem32, Me.MenuItem33, Me.MenuItem34, Me.MenuItem35, Me.MenuItem37, Me.MenuItem43})
        Me.MenuItem30.Text = "&Settings"
        '
        'MenuItem31
        '
        Me.MenuItem31.Index = 0
        Me.MenuItem31.Text = "Save &Text Settings..."
        '
        'MenuItem32
        '
        Me.MenuItem32.Index = 1
        Me.MenuItem32.Text = "Load T&ext Settings..."
        '
        'MenuItem33
        '
        Me.MenuItem33.Index = 2
        Me.MenuItem33.Text = "-"
        '
        'MenuItem34
        '
        Me.MenuItem34.Index = 3
        Me.MenuItem34.Text = "Save &Logo Settings..."
        '
        'MenuItem35
        '
        Me.MenuItem35.Index = 4
        Me.MenuItem35.Text = "Loa&d Logo Settings..."
        '
        'MenuItem37
        '
        Me.MenuItem37.Index = 5
        Me.MenuItem37.Text = "-"
        '
        'MenuItem43
        '
        Me.MenuItem43.Index = 6
        Me.MenuItem43.Text = "Show uMark in Explorer Context Menu"
        '
        'MenuItem39
        '
        Me.MenuItem39.Index = 3
        Me.MenuItem39.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem53, Me.MenuItem54, Me.MenuItem55, Me.MenuItem56, Me.MenuItem51, Me.MenuItem57, Me.MenuItem52, Me.MenuItem58, Me.MenuItem50, Me.MenuItem59, Me.MenuItem60})
        Me.MenuItem39.Text = "&Help"
        '
        'MenuItem53
        '
        Me.MenuItem53.Index = 0
        Me.MenuItem53.Text = "User &Guide..."
        '
        'MenuItem54
        '
        Me.MenuItem54.Index = 1
        Me.MenuItem54.Text = "Show &Tips..."
        '
        'MenuItem55
        '
        Me.MenuItem55.Index = 2
        Me.MenuItem55.Text = "-"
        '
        'MenuItem56
        '
        Me.MenuItem56.Index = 3
        Me.MenuItem56.Text = "How To &Videos..."
        '
        'MenuItem51
        '
        Me.MenuItem51.Index = 4
        Me.MenuItem51.Text = "&Online Support..."
        '
        'MenuItem57
        '
        Me.MenuItem57.Index = 5
        Me.MenuItem57.Text = "User &Forum..."
        '
        'MenuItem52
        '
        Me.MenuItem52.Index = 6
        Me.MenuItem52.Text = "-"
        '
        'MenuItem58
        '
        Me.MenuItem58.Index = 7
        Me.MenuItem58.Text = "Check Latest &Version"
        '
        'MenuItem50
        '
        Me.MenuItem50.Index = 8
        Me.MenuItem50.Text = "&About uMark Professional..."
        '
        'MenuItem59
        '
        Me.MenuItem59.Index = 9
        Me.MenuItem59.Text = "-"
        '
        'MenuItem60
        '
        Me.MenuItem60.Index = 10
        Me.MenuItem60.Text = "&Buy Now..."
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpImages)
        Me.TabControl1.Controls.Add(Me.tpText)
        Me.TabControl1.Controls.Add(Me.tpLogo)
        Me.TabControl1.Controls.Add(Me.tpOptions)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(360, 440)
        Me.TabControl1.TabIndex = 0
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.TabControl1, True)
        '
        'tpImages
        '
        Me.tpImages.Controls.Add(Me.btnNext1)
        Me.tpImages.Controls.Add(Me.btnRemoveAll)
        Me.tpImages.Controls.Add(Me.btnRemove)
        Me.tpImages.Controls.Add(Me.btnAddImages)
        Me.tpImages.Controls.Add(Me.lvImages)
        Me.tpImages.Location = New System.Drawing.Point(4, 22)
        Me.tpImages.Name = "tpImages"
        Me.tpImages.Size = New System.Drawing.Size(352, 414)
        Me.tpImages.TabIndex = 2
        Me.tpImages.Text = "Source Images"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.tpImages, True)
        '
        'btnNext1
        '
        Me.btnNext1.Location = New System.Drawing.Point(272, 384)
        Me.btnNext1.Name = "btnNext1"
        Me.btnNext1.TabIndex = 4
        Me.btnNext1.Text = "&Next >>"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnNext1, True)
        '
        'btnRemoveAll
        '
        Me.btnRemoveAll.Location = New System.Drawing.Point(184, 384)
        Me.btnRemoveAll.Name = "btnRemoveAll"
        Me.btnRemoveAll.TabIndex = 3
        Me.btnRemoveAll.Text = "Re&move All"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnRemoveAll, True)
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(96, 384)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.TabIndex = 2
        Me.btnRemove.Text = "&Remove"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnRemove, True)
        '
        'btnAddImages
        '
        Me.btnAddImages.Location = New System.Drawing.Point(8, 384)
        Me.btnAddImages.Name = "btnAddImages"
        Me.btnAddImages.TabIndex = 1
        Me.btnAddImages.Text = "&Add..."
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnAddImages, True)
        '
        'lvImages
        '
        Me.lvImages.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ImagePath})
        Me.lvImages.ContextMenu = Me.conmnuImages
        Me.lvImages.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvImages.HideSelection = False
        Me.lvImages.LabelWrap = False
        Me.lvImages.Location = New System.Drawing.Point(8, 8)
        Me.lvImages.MultiSelect = False
        Me.lvImages.Name = "lvImages"
        Me.lvImages.Size = New System.Drawing.Size(336, 368)
        Me.lvImages.SmallImageList = Me.ImageList1
        Me.lvImages.TabIndex = 0
        Me.lvImages.View = System.Windows.Forms.View.Details
        '
        'ImagePath
        '
        Me.ImagePath.Text = "Images"
        Me.ImagePath.Width = 323
        '
        'conmnuImages
        '
        Me.conmnuImages.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem40, Me.MenuItem41, Me.MenuItem42})
        '
        'MenuItem40
        '
        Me.MenuItem40.Index = 0
        Me.MenuItem40.Text = "&Add..."
        '
        'MenuItem41
        '
        Me.MenuItem41.Index = 1
        Me.MenuItem41.Text = "&Remove Selected"
        '
        'MenuItem42
        '
        Me.MenuItem42.Index = 2
        Me.MenuItem42.Text = "Re&move All"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'tpText
        '
        Me.tpText.Controls.Add(Me.btnSpecialChar)
        Me.tpText.Controls.Add(Me.Button5)
        Me.tpText.Controls.Add(Me.Label8)
        Me.tpText.Controls.Add(Me.txtMove)
        Me.tpText.Controls.Add(Me.btnDown)
        Me.tpText.Controls.Add(Me.btnRight)
        Me.tpText.Controls.Add(Me.btnLeft)
        Me.tpText.Controls.Add(Me.btnUp)
        Me.tpText.Controls.Add(Me.btnPosition)
        Me.tpText.Controls.Add(Me.rbPreset)
        Me.tpText.Controls.Add(Me.rbCustom)
        Me.tpText.Controls.Add(Me.txtVSpacing)
        Me.tpText.Controls.Add(Me.txtHSpacing)
        Me.tpText.Controls.Add(Me.lblVSpacing)
        Me.tpText.Controls.Add(Me.lblHSpacing)
        Me.tpText.Controls.Add(Me.chkVTiling)
        Me.tpText.Controls.Add(Me.chkHTiling)
        Me.tpText.Controls.Add(Me.Button2)
        Me.tpText.Controls.Add(Me.Label7)
        Me.tpText.Controls.Add(Me.Label6)
        Me.tpText.Controls.Add(Me.picRotate)
        Me.tpText.Controls.Add(Me.nudRotateDegree)
        Me.tpText.Controls.Add(Me.txtTextY)
        Me.tpText.Controls.Add(Me.txtTextX)
        Me.tpText.Controls.Add(Me.Label2)
        Me.tpText.Controls.Add(Me.btnFont)
        Me.tpText.Controls.Add(Me.lblTextOpacity)
        Me.tpText.Controls.Add(Me.trkBarTextOpacity)
        Me.tpText.Controls.Add(Me.Label3)
        Me.tpText.Controls.Add(Me.lblTextColor)
        Me.tpText.Controls.Add(Me.btnShadowColor)
        Me.tpText.Controls.Add(Me.lblShadowColor)
        Me.tpText.Controls.Add(Me.Button1)
        Me.tpText.Controls.Add(Me.chkShadow)
        Me.tpText.Controls.Add(Me.Label5)
        Me.tpText.Controls.Add(Me.Label4)
        Me.tpText.Controls.Add(Me.txtText)
        Me.tpText.Controls.Add(Me.Label1)
        Me.tpText.Location = New System.Drawing.Point(4, 22)
        Me.tpText.Name = "tpText"
        Me.tpText.Size = New System.Drawing.Size(352, 414)
        Me.tpText.TabIndex = 0
        Me.tpText.Text = "Text"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.tpText, True)
        '
        'btnSpecialChar
        '
        Me.btnSpecialChar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSpecialChar.Location = New System.Drawing.Point(8, 32)
        Me.btnSpecialChar.Name = "btnSpecialChar"
        Me.btnSpecialChar.Size = New System.Drawing.Size(24, 24)
        Me.btnSpecialChar.TabIndex = 51
        Me.btnSpecialChar.Text = "©"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnSpecialChar, True)
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(272, 384)
        Me.Button5.Name = "Button5"
        Me.Button5.TabIndex = 22
        Me.Button5.Text = "&Next >>"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Button5, True)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(256, 200)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 50
        Me.Label8.Text = "Move"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label8, True)
        '
        'txtMove
        '
        Me.txtMove.Location = New System.Drawing.Point(304, 200)
        Me.txtMove.Name = "txtMove"
        Me.txtMove.Size = New System.Drawing.Size(32, 20)
        Me.txtMove.TabIndex = 10
        Me.txtMove.Text = "2"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.txtMove, True)
        '
        'btnDown
        '
        Me.btnDown.Image = CType(resources.GetObject("btnDown.Image"), System.Drawing.Image)
        Me.btnDown.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnDown.Location = New System.Drawing.Point(280, 256)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(24, 24)
        Me.btnDown.TabIndex = 13
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnDown, True)
        '
        'btnRight
        '
        Me.btnRight.Image = CType(resources.GetObject("btnRight.Image"), System.Drawing.Image)
        Me.btnRight.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnRight.Location = New System.Drawing.Point(312, 240)
        Me.btnRight.Name = "btnRight"
        Me.btnRight.Size = New System.Drawing.Size(24, 24)
        Me.btnRight.TabIndex = 14
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnRight, True)
        '
        'btnLeft
        '
        Me.btnLeft.Image = CType(resources.GetObject("btnLeft.Image"), System.Drawing.Image)
        Me.btnLeft.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnLeft.Location = New System.Drawing.Point(248, 240)
        Me.btnLeft.Name = "btnLeft"
        Me.btnLeft.Size = New System.Drawing.Size(24, 24)
        Me.btnLeft.TabIndex = 11
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnLeft, True)
        '
        'btnUp
        '
        Me.btnUp.Image = CType(resources.GetObject("btnUp.Image"), System.Drawing.Image)
        Me.btnUp.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnUp.Location = New System.Drawing.Point(280, 224)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(24, 24)
        Me.btnUp.TabIndex = 12
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnUp, True)
        '
        'btnPosition
        '
        Me.btnPosition.Location = New System.Drawing.Point(112, 200)
        Me.btnPosition.Name = "btnPosition"
        Me.btnPosition.Size = New System.Drawing.Size(128, 80)
        Me.btnPosition.TabIndex = 9
        Me.btnPosition.Text = "Click to change"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnPosition, True)
        '
        'rbPreset
        '
        Me.rbPreset.Location = New System.Drawing.Point(8, 200)
        Me.rbPreset.Name = "rbPreset"
        Me.rbPreset.TabIndex = 8
        Me.rbPreset.Text = "Preset Position"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.rbPreset, True)
        '
        'rbCustom
        '
        Me.rbCustom.Location = New System.Drawing.Point(8, 288)
        Me.rbCustom.Name = "rbCustom"
        Me.rbCustom.Size = New System.Drawing.Size(112, 24)
        Me.rbCustom.TabIndex = 15
        Me.rbCustom.Text = "Custom Position"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.rbCustom, True)
        '
        'txtVSpacing
        '
        Me.txtVSpacing.Location = New System.Drawing.Point(240, 352)
        Me.txtVSpacing.Name = "txtVSpacing"
        Me.txtVSpacing.Size = New System.Drawing.Size(48, 20)
        Me.txtVSpacing.TabIndex = 21
        Me.txtVSpacing.Text = ""
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.txtVSpacing, True)
        '
        'txtHSpacing
        '
        Me.txtHSpacing.Location = New System.Drawing.Point(240, 320)
        Me.txtHSpacing.Name = "txtHSpacing"
        Me.txtHSpacing.Size = New System.Drawing.Size(48, 20)
        Me.txtHSpacing.TabIndex = 19
        Me.txtHSpacing.Text = ""
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.txtHSpacing, True)
        '
        'lblVSpacing
        '
        Me.lblVSpacing.Location = New System.Drawing.Point(120, 352)
        Me.lblVSpacing.Name = "lblVSpacing"
        Me.lblVSpacing.Size = New System.Drawing.Size(88, 16)
        Me.lblVSpacing.TabIndex = 39
        Me.lblVSpacing.Text = "Vertical Spacing"
        Me.lblVSpacing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.lblVSpacing, True)
        '
        'lblHSpacing
        '
        Me.lblHSpacing.Location = New System.Drawing.Point(120, 320)
        Me.lblHSpacing.Name = "lblHSpacing"
        Me.lblHSpacing.Size = New System.Drawing.Size(100, 16)
        Me.lblHSpacing.TabIndex = 38
        Me.lblHSpacing.Text = "Horizontal Spacing"
        Me.lblHSpacing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.lblHSpacing, True)
        '
        'chkVTiling
        '
        Me.chkVTiling.Location = New System.Drawing.Point(8, 352)
        Me.chkVTiling.Name = "chkVTiling"
        Me.chkVTiling.Size = New System.Drawing.Size(96, 16)
        Me.chkVTiling.TabIndex = 20
        Me.chkVTiling.Text = "Vetical Tiling"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.chkVTiling, True)
        '
        'chkHTiling
        '
        Me.chkHTiling.Location = New System.Drawing.Point(8, 320)
        Me.chkHTiling.Name = "chkHTiling"
        Me.chkHTiling.Size = New System.Drawing.Size(112, 16)
        Me.chkHTiling.TabIndex = 18
        Me.chkHTiling.Text = "Horizontal Tiling"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.chkHTiling, True)
        '
        'Button2
        '
        Me.Button2.ContextMenu = Me.conmnuDegrees
        Me.Button2.Location = New System.Drawing.Point(152, 168)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 20)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Preset"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Button2, True)
        '
        'conmnuDegrees
        '
        Me.conmnuDegrees.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem5, Me.MenuItem12, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem9, Me.MenuItem10, Me.MenuItem11})
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 0
        Me.MenuItem5.Text = "Normal (Horizontal)"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 1
        Me.MenuItem12.Text = "Horizontal down"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 2
        Me.MenuItem6.Text = "Vertical up"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 3
        Me.MenuItem7.Text = "Vertical down"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 4
        Me.MenuItem8.Text = "Diagonal top right"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 5
        Me.MenuItem9.Text = "Diagonal bottom right"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 6
        Me.MenuItem10.Text = "Diagonal top left"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 7
        Me.MenuItem11.Text = "Diagonal bottom left"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(208, 288)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 23)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Top"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label7, True)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(120, 288)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 23)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Left"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label6, True)
        '
        'picRotate
        '
        Me.picRotate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picRotate.Location = New System.Drawing.Point(120, 168)
        Me.picRotate.Name = "picRotate"
        Me.picRotate.Size = New System.Drawing.Size(20, 20)
        Me.picRotate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picRotate.TabIndex = 32
        Me.picRotate.TabStop = False
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.picRotate, True)
        '
        'nudRotateDegree
        '
        Me.nudRotateDegree.Location = New System.Drawing.Point(56, 168)
        Me.nudRotateDegree.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.nudRotateDegree.Name = "nudRotateDegree"
        Me.nudRotateDegree.Size = New System.Drawing.Size(48, 20)
        Me.nudRotateDegree.TabIndex = 6
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.nudRotateDegree, True)
        '
        'txtTextY
        '
        Me.txtTextY.Location = New System.Drawing.Point(240, 288)
        Me.txtTextY.Name = "txtTextY"
        Me.txtTextY.Size = New System.Drawing.Size(48, 20)
        Me.txtTextY.TabIndex = 17
        Me.txtTextY.Text = ""
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.txtTextY, True)
        '
        'txtTextX
        '
        Me.txtTextX.Location = New System.Drawing.Point(152, 288)
        Me.txtTextX.Name = "txtTextX"
        Me.txtTextX.Size = New System.Drawing.Size(48, 20)
        Me.txtTextX.TabIndex = 16
        Me.txtTextX.Text = ""
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.txtTextX, True)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Rotate"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label2, True)
        '
        'btnFont
        '
        Me.btnFont.Location = New System.Drawing.Point(8, 80)
        Me.btnFont.Name = "btnFont"
        Me.btnFont.Size = New System.Drawing.Size(256, 20)
        Me.btnFont.TabIndex = 1
        Me.btnFont.Text = "Change Font"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnFont, True)
        '
        'lblTextOpacity
        '
        Me.lblTextOpacity.Location = New System.Drawing.Point(304, 144)
        Me.lblTextOpacity.Name = "lblTextOpacity"
        Me.lblTextOpacity.Size = New System.Drawing.Size(40, 16)
        Me.lblTextOpacity.TabIndex = 21
        Me.lblTextOpacity.Text = "50 %"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.lblTextOpacity, True)
        '
        'trkBarTextOpacity
        '
        Me.trkBarTextOpacity.AutoSize = False
        Me.trkBarTextOpacity.LargeChange = 1
        Me.trkBarTextOpacity.Location = New System.Drawing.Point(48, 144)
        Me.trkBarTextOpacity.Maximum = 100
        Me.trkBarTextOpacity.Name = "trkBarTextOpacity"
        Me.trkBarTextOpacity.Size = New System.Drawing.Size(248, 16)
        Me.trkBarTextOpacity.TabIndex = 5
        Me.trkBarTextOpacity.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trkBarTextOpacity.Value = 50
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.trkBarTextOpacity, True)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Opacity"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label3, True)
        '
        'lblTextColor
        '
        Me.lblTextColor.BackColor = System.Drawing.Color.White
        Me.lblTextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTextColor.Location = New System.Drawing.Point(56, 112)
        Me.lblTextColor.Name = "lblTextColor"
        Me.lblTextColor.Size = New System.Drawing.Size(16, 18)
        Me.lblTextColor.TabIndex = 17
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.lblTextColor, False)
        '
        'btnShadowColor
        '
        Me.btnShadowColor.Location = New System.Drawing.Point(264, 112)
        Me.btnShadowColor.Name = "btnShadowColor"
        Me.btnShadowColor.Size = New System.Drawing.Size(72, 20)
        Me.btnShadowColor.TabIndex = 4
        Me.btnShadowColor.Text = "Pick Colo&r"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnShadowColor, True)
        '
        'lblShadowColor
        '
        Me.lblShadowColor.BackColor = System.Drawing.Color.Black
        Me.lblShadowColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblShadowColor.Location = New System.Drawing.Point(232, 112)
        Me.lblShadowColor.Name = "lblShadowColor"
        Me.lblShadowColor.Size = New System.Drawing.Size(16, 18)
        Me.lblShadowColor.TabIndex = 15
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.lblShadowColor, False)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(80, 112)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 20)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Pi&ck Color..."
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Button1, True)
        '
        'chkShadow
        '
        Me.chkShadow.Location = New System.Drawing.Point(280, 80)
        Me.chkShadow.Name = "chkShadow"
        Me.chkShadow.Size = New System.Drawing.Size(64, 24)
        Me.chkShadow.TabIndex = 2
        Me.chkShadow.Text = "&Shadow"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.chkShadow, True)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(176, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 23)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Shadow"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label5, True)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 20)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Color"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label4, True)
        '
        'txtText
        '
        Me.txtText.Location = New System.Drawing.Point(40, 8)
        Me.txtText.Multiline = True
        Me.txtText.Name = "txtText"
        Me.txtText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtText.Size = New System.Drawing.Size(304, 64)
        Me.txtText.TabIndex = 0
        Me.txtText.Text = ""
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.txtText, True)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Text"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label1, True)
        '
        'tpLogo
        '
        Me.tpLogo.Controls.Add(Me.Button4)
        Me.tpLogo.Controls.Add(Me.Label10)
        Me.tpLogo.Controls.Add(Me.Label12)
        Me.tpLogo.Controls.Add(Me.Label14)
        Me.tpLogo.Controls.Add(Me.txtMoveLogo)
        Me.tpLogo.Controls.Add(Me.btnDownLogo)
        Me.tpLogo.Controls.Add(Me.btnRightLogo)
        Me.tpLogo.Controls.Add(Me.btnLeftLogo)
        Me.tpLogo.Controls.Add(Me.btnUpLogo)
        Me.tpLogo.Controls.Add(Me.btnLogoPosition)
        Me.tpLogo.Controls.Add(Me.rbPresetLogo)
        Me.tpLogo.Controls.Add(Me.rbCustomLogo)
        Me.tpLogo.Controls.Add(Me.txtLogoVSpacing)
        Me.tpLogo.Controls.Add(Me.txtLogoHSpacing)
        Me.tpLogo.Controls.Add(Me.Label15)
        Me.tpLogo.Controls.Add(Me.Label16)
        Me.tpLogo.Controls.Add(Me.chkLogoVTiling)
        Me.tpLogo.Controls.Add(Me.chkLogoHTiling)
        Me.tpLogo.Controls.Add(Me.btnPresetLogoRotate)
        Me.tpLogo.Controls.Add(Me.picLogoRotate)
        Me.tpLogo.Controls.Add(Me.nudLogoRotateDegree)
        Me.tpLogo.Controls.Add(Me.txtLogoY)
        Me.tpLogo.Controls.Add(Me.txtLogoX)
        Me.tpLogo.Controls.Add(Me.Label17)
        Me.tpLogo.Controls.Add(Me.chkTransColor)
        Me.tpLogo.Controls.Add(Me.lblTransColor)
        Me.tpLogo.Controls.Add(Me.btnPickTransColor)
        Me.tpLogo.Controls.Add(Me.Label13)
        Me.tpLogo.Controls.Add(Me.lblLogoOpacity)
        Me.tpLogo.Controls.Add(Me.tbLogoOpacity)
        Me.tpLogo.Controls.Add(Me.Label11)
        Me.tpLogo.Controls.Add(Me.Button3)
        Me.tpLogo.Controls.Add(Me.txtLogoPath)
        Me.tpLogo.Controls.Add(Me.Label9)
        Me.tpLogo.Location = New System.Drawing.Point(4, 22)
        Me.tpLogo.Name = "tpLogo"
        Me.tpLogo.Size = New System.Drawing.Size(352, 414)
        Me.tpLogo.TabIndex = 1
        Me.tpLogo.Text = "Logo/Image"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.tpLogo, True)
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(272, 384)
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 22
        Me.Button4.Text = "&Next >>"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Button4, True)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(200, 224)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 23)
        Me.Label10.TabIndex = 73
        Me.Label10.Text = "Top"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label10, True)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(112, 224)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 23)
        Me.Label12.TabIndex = 72
        Me.Label12.Text = "Left"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label12, True)
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(256, 136)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 16)
        Me.Label14.TabIndex = 71
        Me.Label14.Text = "Move"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label14, True)
        '
        'txtMoveLogo
        '
        Me.txtMoveLogo.Location = New System.Drawing.Point(304, 136)
        Me.txtMoveLogo.Name = "txtMoveLogo"
        Me.txtMoveLogo.Size = New System.Drawing.Size(32, 20)
        Me.txtMoveLogo.TabIndex = 10
        Me.txtMoveLogo.Text = "2"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.txtMoveLogo, True)
        '
        'btnDownLogo
        '
        Me.btnDownLogo.Image = CType(resources.GetObject("btnDownLogo.Image"), System.Drawing.Image)
        Me.btnDownLogo.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnDownLogo.Location = New System.Drawing.Point(280, 192)
        Me.btnDownLogo.Name = "btnDownLogo"
        Me.btnDownLogo.Size = New System.Drawing.Size(24, 24)
        Me.btnDownLogo.TabIndex = 13
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnDownLogo, True)
        '
        'btnRightLogo
        '
        Me.btnRightLogo.Image = CType(resources.GetObject("btnRightLogo.Image"), System.Drawing.Image)
        Me.btnRightLogo.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnRightLogo.Location = New System.Drawing.Point(312, 176)
        Me.btnRightLogo.Name = "btnRightLogo"
        Me.btnRightLogo.Size = New System.Drawing.Size(24, 24)
        Me.btnRightLogo.TabIndex = 14
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnRightLogo, True)
        '
        'btnLeftLogo
        '
        Me.btnLeftLogo.Image = CType(resources.GetObject("btnLeftLogo.Image"), System.Drawing.Image)
        Me.btnLeftLogo.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnLeftLogo.Location = New System.Drawing.Point(248, 176)
        Me.btnLeftLogo.Name = "btnLeftLogo"
        Me.btnLeftLogo.Size = New System.Drawing.Size(24, 24)
        Me.btnLeftLogo.TabIndex = 11
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnLeftLogo, True)
        '
        'btnUpLogo
        '
        Me.btnUpLogo.Image = CType(resources.GetObject("btnUpLogo.Image"), System.Drawing.Image)
        Me.btnUpLogo.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnUpLogo.Location = New System.Drawing.Point(280, 160)
        Me.btnUpLogo.Name = "btnUpLogo"
        Me.btnUpLogo.Size = New System.Drawing.Size(24, 24)
        Me.btnUpLogo.TabIndex = 12
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnUpLogo, True)
        '
        'btnLogoPosition
        '
        Me.btnLogoPosition.Location = New System.Drawing.Point(112, 136)
        Me.btnLogoPosition.Name = "btnLogoPosition"
        Me.btnLogoPosition.Size = New System.Drawing.Size(128, 80)
        Me.btnLogoPosition.TabIndex = 9
        Me.btnLogoPosition.Text = "Click to change"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnLogoPosition, True)
        '
        'rbPresetLogo
        '
        Me.rbPresetLogo.Location = New System.Drawing.Point(8, 136)
        Me.rbPresetLogo.Name = "rbPresetLogo"
        Me.rbPresetLogo.TabIndex = 8
        Me.rbPresetLogo.Text = "Preset Position"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.rbPresetLogo, True)
        '
        'rbCustomLogo
        '
        Me.rbCustomLogo.Location = New System.Drawing.Point(8, 224)
        Me.rbCustomLogo.Name = "rbCustomLogo"
        Me.rbCustomLogo.Size = New System.Drawing.Size(112, 24)
        Me.rbCustomLogo.TabIndex = 15
        Me.rbCustomLogo.Text = "Custom Position"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.rbCustomLogo, True)
        '
        'txtLogoVSpacing
        '
        Me.txtLogoVSpacing.Location = New System.Drawing.Point(240, 288)
        Me.txtLogoVSpacing.Name = "txtLogoVSpacing"
        Me.txtLogoVSpacing.Size = New System.Drawing.Size(48, 20)
        Me.txtLogoVSpacing.TabIndex = 21
        Me.txtLogoVSpacing.Text = ""
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.txtLogoVSpacing, True)
        '
        'txtLogoHSpacing
        '
        Me.txtLogoHSpacing.Location = New System.Drawing.Point(240, 256)
        Me.txtLogoHSpacing.Name = "txtLogoHSpacing"
        Me.txtLogoHSpacing.Size = New System.Drawing.Size(48, 20)
        Me.txtLogoHSpacing.TabIndex = 19
        Me.txtLogoHSpacing.Text = ""
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.txtLogoHSpacing, True)
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(120, 288)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 16)
        Me.Label15.TabIndex = 60
        Me.Label15.Text = "Vertical Spacing"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label15, True)
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(120, 256)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 16)
        Me.Label16.TabIndex = 59
        Me.Label16.Text = "Horizontal Spacing"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label16, True)
        '
        'chkLogoVTiling
        '
        Me.chkLogoVTiling.Location = New System.Drawing.Point(8, 288)
        Me.chkLogoVTiling.Name = "chkLogoVTiling"
        Me.chkLogoVTiling.Size = New System.Drawing.Size(96, 16)
        Me.chkLogoVTiling.TabIndex = 20
        Me.chkLogoVTiling.Text = "Vetical Tiling"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.chkLogoVTiling, True)
        '
        'chkLogoHTiling
        '
        Me.chkLogoHTiling.Location = New System.Drawing.Point(8, 256)
        Me.chkLogoHTiling.Name = "chkLogoHTiling"
        Me.chkLogoHTiling.Size = New System.Drawing.Size(112, 16)
        Me.chkLogoHTiling.TabIndex = 18
        Me.chkLogoHTiling.Text = "Horizontal Tiling"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.chkLogoHTiling, True)
        '
        'btnPresetLogoRotate
        '
        Me.btnPresetLogoRotate.ContextMenu = Me.conmnuLogoRotate
        Me.btnPresetLogoRotate.Location = New System.Drawing.Point(152, 104)
        Me.btnPresetLogoRotate.Name = "btnPresetLogoRotate"
        Me.btnPresetLogoRotate.Size = New System.Drawing.Size(72, 20)
        Me.btnPresetLogoRotate.TabIndex = 7
        Me.btnPresetLogoRotate.Text = "Preset"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnPresetLogoRotate, True)
        '
        'conmnuLogoRotate
        '
        Me.conmnuLogoRotate.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem15, Me.MenuItem16, Me.MenuItem17, Me.MenuItem18, Me.MenuItem19, Me.MenuItem20, Me.MenuItem21, Me.MenuItem22})
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 0
        Me.MenuItem15.Text = "Normal (Horizontal)"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 1
        Me.MenuItem16.Text = "Horizontal down"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 2
        Me.MenuItem17.Text = "Vertical up"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 3
        Me.MenuItem18.Text = "Vertical down"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 4
        Me.MenuItem19.Text = "Diagonal top right"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 5
        Me.MenuItem20.Text = "Diagonal bottom right"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 6
        Me.MenuItem21.Text = "Diagonal top left"
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 7
        Me.MenuItem22.Text = "Diagonal bottom left"
        '
        'picLogoRotate
        '
        Me.picLogoRotate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLogoRotate.Location = New System.Drawing.Point(120, 104)
        Me.picLogoRotate.Name = "picLogoRotate"
        Me.picLogoRotate.Size = New System.Drawing.Size(20, 20)
        Me.picLogoRotate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picLogoRotate.TabIndex = 55
        Me.picLogoRotate.TabStop = False
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.picLogoRotate, True)
        '
        'nudLogoRotateDegree
        '
        Me.nudLogoRotateDegree.Location = New System.Drawing.Point(56, 104)
        Me.nudLogoRotateDegree.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.nudLogoRotateDegree.Name = "nudLogoRotateDegree"
        Me.nudLogoRotateDegree.Size = New System.Drawing.Size(48, 20)
        Me.nudLogoRotateDegree.TabIndex = 6
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.nudLogoRotateDegree, True)
        '
        'txtLogoY
        '
        Me.txtLogoY.Location = New System.Drawing.Point(240, 224)
        Me.txtLogoY.Name = "txtLogoY"
        Me.txtLogoY.Size = New System.Drawing.Size(48, 20)
        Me.txtLogoY.TabIndex = 17
        Me.txtLogoY.Text = ""
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.txtLogoY, True)
        '
        'txtLogoX
        '
        Me.txtLogoX.Location = New System.Drawing.Point(152, 224)
        Me.txtLogoX.Name = "txtLogoX"
        Me.txtLogoX.Size = New System.Drawing.Size(48, 20)
        Me.txtLogoX.TabIndex = 16
        Me.txtLogoX.Text = ""
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.txtLogoX, True)
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 104)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(48, 16)
        Me.Label17.TabIndex = 51
        Me.Label17.Text = "Rotate"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label17, True)
        '
        'chkTransColor
        '
        Me.chkTransColor.Location = New System.Drawing.Point(8, 72)
        Me.chkTransColor.Name = "chkTransColor"
        Me.chkTransColor.Size = New System.Drawing.Size(128, 16)
        Me.chkTransColor.TabIndex = 4
        Me.chkTransColor.Text = "Transparent Color"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.chkTransColor, True)
        '
        'lblTransColor
        '
        Me.lblTransColor.BackColor = System.Drawing.Color.White
        Me.lblTransColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTransColor.Location = New System.Drawing.Point(208, 72)
        Me.lblTransColor.Name = "lblTransColor"
        Me.lblTransColor.Size = New System.Drawing.Size(16, 18)
        Me.lblTransColor.TabIndex = 29
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.lblTransColor, False)
        '
        'btnPickTransColor
        '
        Me.btnPickTransColor.Location = New System.Drawing.Point(240, 72)
        Me.btnPickTransColor.Name = "btnPickTransColor"
        Me.btnPickTransColor.Size = New System.Drawing.Size(72, 20)
        Me.btnPickTransColor.TabIndex = 5
        Me.btnPickTransColor.Text = "Pi&ck Color..."
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnPickTransColor, True)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(152, 72)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 16)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "Color"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label13, True)
        '
        'lblLogoOpacity
        '
        Me.lblLogoOpacity.Location = New System.Drawing.Point(304, 48)
        Me.lblLogoOpacity.Name = "lblLogoOpacity"
        Me.lblLogoOpacity.Size = New System.Drawing.Size(40, 16)
        Me.lblLogoOpacity.TabIndex = 26
        Me.lblLogoOpacity.Text = "50 %"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.lblLogoOpacity, True)
        '
        'tbLogoOpacity
        '
        Me.tbLogoOpacity.AutoSize = False
        Me.tbLogoOpacity.LargeChange = 1
        Me.tbLogoOpacity.Location = New System.Drawing.Point(48, 48)
        Me.tbLogoOpacity.Maximum = 100
        Me.tbLogoOpacity.Name = "tbLogoOpacity"
        Me.tbLogoOpacity.Size = New System.Drawing.Size(248, 16)
        Me.tbLogoOpacity.TabIndex = 3
        Me.tbLogoOpacity.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbLogoOpacity.Value = 50
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.tbLogoOpacity, True)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 16)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Opacity"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label11, True)
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(312, 16)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(32, 23)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "..."
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Button3, True)
        '
        'txtLogoPath
        '
        Me.txtLogoPath.Location = New System.Drawing.Point(80, 16)
        Me.txtLogoPath.Name = "txtLogoPath"
        Me.txtLogoPath.Size = New System.Drawing.Size(224, 20)
        Me.txtLogoPath.TabIndex = 1
        Me.txtLogoPath.Text = ""
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.txtLogoPath, True)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Logo/Image"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label9, True)
        '
        'tpOptions
        '
        Me.tpOptions.Controls.Add(Me.lblJPGQuality)
        Me.tpOptions.Controls.Add(Me.nudJPGQuality)
        Me.tpOptions.Controls.Add(Me.btnInfo)
        Me.tpOptions.Controls.Add(Me.lblSavePath)
        Me.tpOptions.Controls.Add(Me.btnStart)
        Me.tpOptions.Controls.Add(Me.chkAspectRatio)
        Me.tpOptions.Controls.Add(Me.chkNoResizeSmallImage)
        Me.tpOptions.Controls.Add(Me.txtAbsoluteH)
        Me.tpOptions.Controls.Add(Me.Label23)
        Me.tpOptions.Controls.Add(Me.Label24)
        Me.tpOptions.Controls.Add(Me.txtAbsoluteW)
        Me.tpOptions.Controls.Add(Me.rbResizeAbsolute)
        Me.tpOptions.Controls.Add(Me.Label22)
        Me.tpOptions.Controls.Add(Me.txtPercentageH)
        Me.tpOptions.Controls.Add(Me.Label21)
        Me.tpOptions.Controls.Add(Me.Label20)
        Me.tpOptions.Controls.Add(Me.Label19)
        Me.tpOptions.Controls.Add(Me.txtPercentageW)
        Me.tpOptions.Controls.Add(Me.rbResizePercentage)
        Me.tpOptions.Controls.Add(Me.chkResize)
        Me.tpOptions.Controls.Add(Me.btnFormatOption)
        Me.tpOptions.Controls.Add(Me.lblRenameFormat)
        Me.tpOptions.Controls.Add(Me.txtRenameFormat)
        Me.tpOptions.Controls.Add(Me.chkRename)
        Me.tpOptions.Controls.Add(Me.Label18)
        Me.tpOptions.Controls.Add(Me.cmbOutputFormat)
        Me.tpOptions.Controls.Add(Me.btnBrowse)
        Me.tpOptions.Controls.Add(Me.txtSavePath)
        Me.tpOptions.Location = New System.Drawing.Point(4, 22)
        Me.tpOptions.Name = "tpOptions"
        Me.tpOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tpOptions.Size = New System.Drawing.Size(352, 414)
        Me.tpOptions.TabIndex = 3
        Me.tpOptions.Text = "Options"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.tpOptions, True)
        '
        'lblJPGQuality
        '
        Me.lblJPGQuality.Location = New System.Drawing.Point(216, 64)
        Me.lblJPGQuality.Name = "lblJPGQuality"
        Me.lblJPGQuality.Size = New System.Drawing.Size(64, 16)
        Me.lblJPGQuality.TabIndex = 29
        Me.lblJPGQuality.Text = "JPG quality"
        Me.lblJPGQuality.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.lblJPGQuality, True)
        '
        'nudJPGQuality
        '
        Me.nudJPGQuality.Location = New System.Drawing.Point(288, 64)
        Me.nudJPGQuality.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudJPGQuality.Name = "nudJPGQuality"
        Me.nudJPGQuality.Size = New System.Drawing.Size(56, 20)
        Me.nudJPGQuality.TabIndex = 28
        Me.nudJPGQuality.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.nudJPGQuality, True)
        '
        'btnInfo
        '
        Me.btnInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInfo.Location = New System.Drawing.Point(144, 320)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(24, 23)
        Me.btnInfo.TabIndex = 16
        Me.btnInfo.Text = "!"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnInfo, True)
        '
        'lblSavePath
        '
        Me.lblSavePath.Location = New System.Drawing.Point(8, 8)
        Me.lblSavePath.Name = "lblSavePath"
        Me.lblSavePath.Size = New System.Drawing.Size(288, 16)
        Me.lblSavePath.TabIndex = 27
        Me.lblSavePath.Text = "Save watermarked images in a new folder"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.lblSavePath, True)
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(272, 384)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.TabIndex = 17
        Me.btnStart.Text = "Start"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnStart, True)
        '
        'chkAspectRatio
        '
        Me.chkAspectRatio.Location = New System.Drawing.Point(8, 320)
        Me.chkAspectRatio.Name = "chkAspectRatio"
        Me.chkAspectRatio.Size = New System.Drawing.Size(130, 24)
        Me.chkAspectRatio.TabIndex = 15
        Me.chkAspectRatio.Text = "Preserve aspect ratio"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.chkAspectRatio, True)
        '
        'chkNoResizeSmallImage
        '
        Me.chkNoResizeSmallImage.Location = New System.Drawing.Point(8, 288)
        Me.chkNoResizeSmallImage.Name = "chkNoResizeSmallImage"
        Me.chkNoResizeSmallImage.Size = New System.Drawing.Size(176, 24)
        Me.chkNoResizeSmallImage.TabIndex = 14
        Me.chkNoResizeSmallImage.Text = "Don't enlarge smaller images"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.chkNoResizeSmallImage, True)
        '
        'txtAbsoluteH
        '
        Me.txtAbsoluteH.Location = New System.Drawing.Point(272, 256)
        Me.txtAbsoluteH.Name = "txtAbsoluteH"
        Me.txtAbsoluteH.Size = New System.Drawing.Size(32, 20)
        Me.txtAbsoluteH.TabIndex = 13
        Me.txtAbsoluteH.Text = ""
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.txtAbsoluteH, True)
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(256, 256)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(16, 24)
        Me.Label23.TabIndex = 22
        Me.Label23.Text = "H"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label23, True)
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(176, 256)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(16, 24)
        Me.Label24.TabIndex = 21
        Me.Label24.Text = "W"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label24, True)
        '
        'txtAbsoluteW
        '
        Me.txtAbsoluteW.Location = New System.Drawing.Point(200, 256)
        Me.txtAbsoluteW.Name = "txtAbsoluteW"
        Me.txtAbsoluteW.Size = New System.Drawing.Size(32, 20)
        Me.txtAbsoluteW.TabIndex = 12
        Me.txtAbsoluteW.Text = ""
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.txtAbsoluteW, True)
        '
        'rbResizeAbsolute
        '
        Me.rbResizeAbsolute.Location = New System.Drawing.Point(8, 256)
        Me.rbResizeAbsolute.Name = "rbResizeAbsolute"
        Me.rbResizeAbsolute.Size = New System.Drawing.Size(72, 24)
        Me.rbResizeAbsolute.TabIndex = 11
        Me.rbResizeAbsolute.Text = "Absolute"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.rbResizeAbsolute, True)
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(304, 224)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(16, 24)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "%"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label22, True)
        '
        'txtPercentageH
        '
        Me.txtPercentageH.Location = New System.Drawing.Point(272, 224)
        Me.txtPercentageH.Name = "txtPercentageH"
        Me.txtPercentageH.Size = New System.Drawing.Size(32, 20)
        Me.txtPercentageH.TabIndex = 10
        Me.txtPercentageH.Text = ""
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.txtPercentageH, True)
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(256, 224)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(16, 24)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "H"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label21, True)
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(232, 224)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(16, 24)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "%"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label20, True)
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(176, 224)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(16, 24)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "W"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label19, True)
        '
        'txtPercentageW
        '
        Me.txtPercentageW.Location = New System.Drawing.Point(200, 224)
        Me.txtPercentageW.Name = "txtPercentageW"
        Me.txtPercentageW.Size = New System.Drawing.Size(32, 20)
        Me.txtPercentageW.TabIndex = 9
        Me.txtPercentageW.Text = ""
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.txtPercentageW, True)
        '
        'rbResizePercentage
        '
        Me.rbResizePercentage.Location = New System.Drawing.Point(8, 224)
        Me.rbResizePercentage.Name = "rbResizePercentage"
        Me.rbResizePercentage.Size = New System.Drawing.Size(136, 24)
        Me.rbResizePercentage.TabIndex = 8
        Me.rbResizePercentage.Text = "Percentage of original"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.rbResizePercentage, True)
        '
        'chkResize
        '
        Me.chkResize.Location = New System.Drawing.Point(8, 192)
        Me.chkResize.Name = "chkResize"
        Me.chkResize.Size = New System.Drawing.Size(176, 24)
        Me.chkResize.TabIndex = 7
        Me.chkResize.Text = "Reseize watermarked images"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.chkResize, True)
        '
        'btnFormatOption
        '
        Me.btnFormatOption.ContextMenu = Me.conmnuRenameMacros
        Me.btnFormatOption.Location = New System.Drawing.Point(104, 160)
        Me.btnFormatOption.Name = "btnFormatOption"
        Me.btnFormatOption.Size = New System.Drawing.Size(112, 23)
        Me.btnFormatOption.TabIndex = 6
        Me.btnFormatOption.Text = "Insert macro"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnFormatOption, True)
        '
        'conmnuRenameMacros
        '
        Me.conmnuRenameMacros.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem13, Me.MenuItem14, Me.MenuItem23, Me.MenuItem24, Me.MenuItem25, Me.MenuItem26, Me.MenuItem27})
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 0
        Me.MenuItem13.Text = "[O] = Original file name"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 1
        Me.MenuItem14.Text = "[#] = Counter (1,2,3...10,11,12)"
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 2
        Me.MenuItem23.Text = "[##] = Counter (01,02,03...10,11,12)"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 3
        Me.MenuItem24.Text = "[###] = Counter (001,002...010,011)"
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 4
        Me.MenuItem25.Text = "[####] = Counter (0001...0010...0100)"
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 5
        Me.MenuItem26.Text = "[D] = Date(mmddyyyy)"
        '
        'MenuItem27
        '
        Me.MenuItem27.Index = 6
        Me.MenuItem27.Text = "[DD] = Date(ddmmyyyy)"
        '
        'lblRenameFormat
        '
        Me.lblRenameFormat.Location = New System.Drawing.Point(8, 128)
        Me.lblRenameFormat.Name = "lblRenameFormat"
        Me.lblRenameFormat.Size = New System.Drawing.Size(88, 23)
        Me.lblRenameFormat.TabIndex = 9
        Me.lblRenameFormat.Text = "Rename format"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.lblRenameFormat, True)
        '
        'txtRenameFormat
        '
        Me.txtRenameFormat.Location = New System.Drawing.Point(104, 128)
        Me.txtRenameFormat.Name = "txtRenameFormat"
        Me.txtRenameFormat.Size = New System.Drawing.Size(240, 20)
        Me.txtRenameFormat.TabIndex = 5
        Me.txtRenameFormat.Text = "[O]"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.txtRenameFormat, True)
        '
        'chkRename
        '
        Me.chkRename.Location = New System.Drawing.Point(8, 96)
        Me.chkRename.Name = "chkRename"
        Me.chkRename.Size = New System.Drawing.Size(176, 24)
        Me.chkRename.TabIndex = 4
        Me.chkRename.Text = "Rename watermarked images"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.chkRename, True)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 64)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(88, 16)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "Output format"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Label18, True)
        '
        'cmbOutputFormat
        '
        Me.cmbOutputFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutputFormat.Items.AddRange(New Object() {"Same as source", "JPG", "BMP", "GIF", "PNG", "TIF"})
        Me.cmbOutputFormat.Location = New System.Drawing.Point(104, 64)
        Me.cmbOutputFormat.Name = "cmbOutputFormat"
        Me.cmbOutputFormat.Size = New System.Drawing.Size(112, 21)
        Me.cmbOutputFormat.TabIndex = 3
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(312, 32)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(32, 20)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "..."
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnBrowse, True)
        '
        'txtSavePath
        '
        Me.txtSavePath.Location = New System.Drawing.Point(8, 32)
        Me.txtSavePath.Name = "txtSavePath"
        Me.txtSavePath.ReadOnly = True
        Me.txtSavePath.Size = New System.Drawing.Size(296, 20)
        Me.txtSavePath.TabIndex = 1
        Me.txtSavePath.Text = ""
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.txtSavePath, True)
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.Preview)
        Me.TabControl2.Location = New System.Drawing.Point(368, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(376, 440)
        Me.TabControl2.TabIndex = 1
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.TabControl2, True)
        '
        'Preview
        '
        Me.Preview.Controls.Add(Me.btnFullScreen)
        Me.Preview.Controls.Add(Me.vsbar)
        Me.Preview.Controls.Add(Me.hsbar)
        Me.Preview.Controls.Add(Me.pnlPreview)
        Me.Preview.Location = New System.Drawing.Point(4, 22)
        Me.Preview.Name = "Preview"
        Me.Preview.Size = New System.Drawing.Size(368, 414)
        Me.Preview.TabIndex = 0
        Me.Preview.Text = "Preview"
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.Preview, True)
        '
        'vsbar
        '
        Me.vsbar.Enabled = False
        Me.vsbar.LargeChange = 1
        Me.vsbar.Location = New System.Drawing.Point(344, 8)
        Me.vsbar.Maximum = 0
        Me.vsbar.Name = "vsbar"
        Me.vsbar.Size = New System.Drawing.Size(16, 384)
        Me.vsbar.TabIndex = 3
        '
        'hsbar
        '
        Me.hsbar.Enabled = False
        Me.hsbar.LargeChange = 1
        Me.hsbar.Location = New System.Drawing.Point(8, 392)
        Me.hsbar.Maximum = 0
        Me.hsbar.Name = "hsbar"
        Me.hsbar.Size = New System.Drawing.Size(336, 16)
        Me.hsbar.TabIndex = 2
        '
        'pnlPreview
        '
        Me.pnlPreview.ContextMenu = Me.conmnuFullScreen
        Me.pnlPreview.Controls.Add(Me.picPreview)
        Me.pnlPreview.Location = New System.Drawing.Point(8, 8)
        Me.pnlPreview.Name = "pnlPreview"
        Me.pnlPreview.Size = New System.Drawing.Size(336, 384)
        Me.pnlPreview.TabIndex = 1
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.pnlPreview, True)
        '
        'conmnuFullScreen
        '
        Me.conmnuFullScreen.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem49, Me.MenuItem48, Me.MenuItem47, Me.miFullScreen})
        '
        'MenuItem49
        '
        Me.MenuItem49.Index = 0
        Me.MenuItem49.Text = "Fit &Window"
        '
        'MenuItem48
        '
        Me.MenuItem48.Index = 1
        Me.MenuItem48.Text = "Actual Si&ze"
        '
        'MenuItem47
        '
        Me.MenuItem47.Index = 2
        Me.MenuItem47.Text = "-"
        '
        'miFullScreen
        '
        Me.miFullScreen.Index = 3
        Me.miFullScreen.Text = "F&ull Screen"
        '
        'picPreview
        '
        Me.picPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPreview.ContextMenu = Me.conmnuFullScreen
        Me.picPreview.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.picPreview.Location = New System.Drawing.Point(0, 0)
        Me.picPreview.Name = "picPreview"
        Me.picPreview.Size = New System.Drawing.Size(328, 344)
        Me.picPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPreview.TabIndex = 1
        Me.picPreview.TabStop = False
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.picPreview, False)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "BMP, JPG, GIF, PNG, TIFF|*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tif;*.tiff"
        Me.OpenFileDialog1.Multiselect = True
        Me.OpenFileDialog1.Title = "Select images to apply watermark"
        '
        'sbMain
        '
        Me.sbMain.Location = New System.Drawing.Point(0, 444)
        Me.sbMain.Name = "sbMain"
        Me.sbMain.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbPnlImageName, Me.sbPnlImageDimensions, Me.sbPnlTextSettingName, Me.sbPnlLogoSettingName})
        Me.sbMain.ShowPanels = True
        Me.sbMain.Size = New System.Drawing.Size(744, 22)
        Me.sbMain.TabIndex = 2
        '
        'sbPnlImageName
        '
        Me.sbPnlImageName.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbPnlImageName.Icon = CType(resources.GetObject("sbPnlImageName.Icon"), System.Drawing.Icon)
        Me.sbPnlImageName.Width = 428
        '
        'sbPnlImageDimensions
        '
        Me.sbPnlImageDimensions.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.Filter = "BMP, JPG, GIF|*.bmp;*.jpg;*.jpeg;*.gif"
        Me.OpenFileDialog2.Title = "Select images to apply watermark"
        '
        'btnFullScreen
        '
        Me.btnFullScreen.BackColor = System.Drawing.Color.Transparent
        Me.btnFullScreen.Image = CType(resources.GetObject("btnFullScreen.Image"), System.Drawing.Image)
        Me.btnFullScreen.Location = New System.Drawing.Point(320, 368)
        Me.btnFullScreen.Name = "btnFullScreen"
        Me.btnFullScreen.Size = New System.Drawing.Size(24, 24)
        Me.btnFullScreen.TabIndex = 41
        Me.VisualStyleProvider1.SetVisualStyleSupport(Me.btnFullScreen, True)
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(744, 466)
        Me.Controls.Add(Me.sbMain)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(752, 500)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "uMark Professional Trial"
        Me.TabControl1.ResumeLayout(False)
        Me.tpImages.ResumeLayout(False)
        Me.tpText.ResumeLayout(False)
        CType(Me.nudRotateDegree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkBarTextOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpLogo.ResumeLayout(False)
        CType(Me.nudLogoRotateDegree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbLogoOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpOptions.ResumeLayout(False)
        CType(Me.nudJPGQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.Preview.ResumeLayout(False)
        Me.pnlPreview.ResumeLayout(False)
        CType(Me.sbPnlImageName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbPnlImageDimensions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbPnlTextSettingName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbPnlLogoSettingName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
