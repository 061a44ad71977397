Imports System.Reflection
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Runtime.InteropServices
Imports Skybound.VisualStyles
Imports Microsoft.Win32
Imports System.Xml
Imports System.Text
Imports System.Security.Cryptography

Module Main

    Private m_MainForm As frmMain


    Private m_Handler As New SingleInstanceHandler
    'Generate Encryption/Decryption key
    Private TheKey(7) As Byte
    Private vector() As Byte = {&H53, &H47, &H1A, &H3A, &H36, &H23, &H16, &HB, &H53, &H47, &H1A, &H3A, &H36, &H23, &H16, &HB}

    'Watermark settings    
    Public SpecialChar, WatermarkText As String
    Public TextFont As Font
    Public TextOpacity As Integer
    Public TextColor, ShadowColor As Color
    Public ShowShadow As Boolean
    Public RotateDegree As Long
    Public TextX, TextY As Long
    Public TextHTiling, TextVTiling As Boolean
    Public TextHSpacing, TextVSpacing As Integer
    Public TextPresetPlacing As Integer
    Public TextMoveUp As Integer
    Public TextMoveLeft As Long


    Public LogoOpacity As Integer
    Public IsTransparent As Boolean
    Public TransparentColor As Color
    Public LogoRotateDegree As Long
    Public LogoX, LogoY As Long
    Public LogoHTiling, LogoVTiling As Boolean
    Public LogoHSpacing, LogoVSpacing As Integer
    Public LogoPresetPlacing As Integer
    Public LogoMoveUp As Integer
    Public LogoMoveLeft As Long

    Public LoadFileName As String
    Public LoadFileType As String
    Public LoadedTextSettings, LoadedLogoSettings As String
    Public FilesToLoad() As String
    Public Const WM_HSCROLL As Long = &H114
    Public Const WM_VSCROLL As Long = &H115
    Public Const SB_LINEUP As Long = 0
    Public Const SB_LINEDOWN As Long = 1
    Public Const SB_PAGEUP As Long = 2
    Public Const SB_PAGEDOWN As Long = 3
    Public ClientName, PurchaseDate As String
    Public MarketVersion As String = "1.2"
    Public BuyURL As String = "http://www.landaren.com/umark/order.aspx?o=PrpTrial"
    Public htTips As New Hashtable
    Public Nums() As Integer
    Public CurrentTip As Integer
    Public InstallationDate As Date

    Public Declare Auto Function SendMessage Lib "user32" Alias "SendMessage" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    <STAThread()> Sub Main(ByVal args() As String)
        'This is the main entry point for the application. 
        Skybound.VisualStyles.VisualStyleProvider.EnableVisualStyles()
        Application.DoEvents()
        'Loads the form and make it single instance.
        AddHandler m_Handler.StartUpEvent, AddressOf StartUp
        If args.Length > 0 Then
            FilesToLoad = args
        End If

        m_Handler.Run(args)
    End Sub

    Private Sub StartUp(ByVal sender As Object, ByVal e As StartUpEventArgs)
        If e.NewInstance Then
            SetFirstRunRegistry()
            InstallationDate = GetInstallationDate()
            Dim Splash As New frmSplash
            Splash.ShowDialog()
            ReadTips()
            m_MainForm = frmMain.Instance
            Application.Run(m_MainForm)
        ElseIf Not m_MainForm Is Nothing Then
            'A later start hands its files to the running window, on the window's own thread.
            m_MainForm.Invoke(New frmMain.AddImagesDelegate(AddressOf m_MainForm.AddImages), New Object() {e.Args})
        End If
    End Sub

#Region "Watermark Function"
    Public Function AddText(ByVal SourceImage As Image) As Image
        'We create a bitmap with the source image
        Dim Target As New Bitmap(SourceImage)
        'We create a new graphics object from the Bitmap
        Dim tgrPic As Graphics = Graphics.FromImage(Target)
        'Next we create a brush with the specified color and opacity
        Dim brWmText As New SolidBrush( _
            Color.FromArgb( _
                Math.Ceiling((TextOpacity * 255) / 100), _
                TextColor))
        'Then we create a brush for the shadow
        Dim brWmTextShadow As New SolidBrush( _
           Color.FromArgb( _
               Math.Ceiling((TextOpacity * 255) / 100), _
               ShadowColor))
        'Declares a SizeF structure to measure the width & height of the text
        Dim sizeText As New SizeF
        'Using MeasureString method we measure the text boundaries and save the in the sizeText object
        sizeText = tgrPic.MeasureString(WatermarkText, TextFont)
        'We create variables to store width and height
        Dim WaterMarkTextWidth, WaterMarkTextHeight As Integer
        'Store the values from the sizeText object

        WaterMarkTextWidth = sizeText.Width

        WaterMarkTextHeight = sizeText.Height

        'Normalizes the rotation to the range 0-90
        Dim i As Integer
        If RotateDegree > 90 Then
            i = RotateDegree Mod 90
        Else
            i = RotateDegree
        End If

        'The we calculate the width & height of the bounding rectangle that will contain the rotated text
        Dim rectWidth, rectHeight As Integer
        rectWidth = Math.Round(Math.Cos(DegToRad(i)) * WaterMarkTextWidth + _
         Math.Sin(DegToRad(i)) * WaterMarkTextHeight)
        rectHeight = Math.Round(Math.Cos(DegToRad(i)) * WaterMarkTextHeight + _
         Math.Sin(DegToRad(i)) * WaterMarkTextWidth)

        'If the rotation degree is between 90 and 180, swap width and height of the bounding rectangle
        If (RotateDegree >= 91 And RotateDegree <= 179) Or (RotateDegree >= 270 And RotateDegree <= 359) Then
            Dim tmp As Integer
            tmp = rectWidth
            rectWidth = rectHeight
            rectHeight = tmp
        End If

        'The X & Y of the rotated text
        Dim x, y, TextX2, TextY2 As Integer

        'We check if the title must be tiled horizontally and/or vertically

        'If not we draw the text using the x & y transformations 
        'and define the location of the text and the bounding rectangle of the paper based on the values of the preset transformations

        If TextHTiling = False And TextVTiling = False Then
            'The x & y initial values are negative so we can start drawing outside the visible part of the paper
            'This way we can prevent empty space at the edges
            'We calculate the initial value as the center of the text plus the center of the bounding rect
            TextX2 = -(WaterMarkTextWidth) / 2
            TextY2 = -(WaterMarkTextHeight) / 2

            Select Case TextPresetPlacing
                Case 0 'We use custom gravity
                    x = TextX + (rectWidth / 2)
                    y = TextY + (rectHeight / 2)
                Case ContentAlignment.TopLeft 'NorthWest
                    x = 0 + (rectWidth / 2)
                    y = 0 + (rectHeight / 2)
                Case ContentAlignment.TopCenter 'North
                    x = Target.Width / 2
                    y = 0 + (rectHeight / 2)
                Case ContentAlignment.TopRight 'NorthEast
                    x = Target.Width - (rectWidth / 2)
                    y = 0 + (rectHeight / 2)
                Case ContentAlignment.MiddleLeft 'West
                    x = 0 + (rectWidth / 2)
                    y = Target.Height / 2
                Case ContentAlignment.MiddleCenter 'Center
                    x = Target.Width / 2
                    y = Target.Height / 2
                Case ContentAlignment.MiddleRight 'East
                    x = Target.Width - (rectWidth / 2)
                    y = Target.Height / 2
                Case ContentAlignment.BottomLeft 'SouthWest
                    x = 0 + (rectWidth / 2)
                    y = Target.Height - (rectHeight / 2)
                Case ContentAlignment.BottomCenter 'South
                    x = Target.Width / 2
                    y = Target.Height - (rectHeight / 2)
                Case ContentAlignment.BottomRight 'SouthEast
                    x = Target.Width - (rectWidth / 2)
                    y = Target.Height - (rectHeight / 2)
            End Select

            'We apply the move up value if it is not 0
            If TextMoveUp <> 0 Then
                y = y - TextMoveUp
            End If

            'We apply the move left value if it is not 0
            If TextMoveLeft <> 0 Then
                x = x - TextMoveLeft
            End If
        Else
            'We initialize the x & y variables for the vertical tiling
            x = 0 + (rectWidth / 2)
            y = 0 + (rectHeight / 2)
            TextX2 = -(WaterMarkTextWidth) / 2
            TextY2 = -(WaterMarkTextHeight) / 2

            If TextVTiling = True And TextHTiling = False Then
                'We add the horizontal offset value to the starting x
                x = x + TextX
            End If

            If TextVTiling = False And TextHTiling = True Then
                'And add the vertical offset value to the starting y
                y = y + TextY
            End If
        End If

        'And we draw the text in the calculated position        
        tgrPic.SmoothingMode = SmoothingMode.AntiAlias
        tgrPic.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
        If TextHTiling = False And TextVTiling = False Then
            tgrPic.TranslateTransform(x, y)
            tgrPic.RotateTransform(RotateDegree)
            If ShowShadow = True Then
                tgrPic.DrawString(WatermarkText, TextFont, brWmTextShadow, TextX2 + 2, TextY2 + 2)
            End If
            tgrPic.DrawString(WatermarkText, TextFont, brWmText, TextX2, TextY2)

        ElseIf TextHTiling = True And TextVTiling = False Then
            While x <= Target.Width + rectWidth
                tgrPic.ResetTransform()
                tgrPic.TranslateTransform(x, y)
                tgrPic.RotateTransform(RotateDegree)
                If ShowShadow = True Then

                    tgrPic.DrawString(WatermarkText, TextFont, brWmTextShadow, TextX2 + 2, TextY2 + 2)

                End If
                tgrPic.DrawString(WatermarkText, TextFont, brWmText, TextX2, TextY2)
                x = x + Math.Max(1, TextHSpacing + rectWidth)
            End While

        ElseIf TextHTiling = False And TextVTiling = True Then
            While y <= Target.Height + rectHeight
                tgrPic.ResetTransform()
                tgrPic.TranslateTransform(x, y)
                tgrPic.RotateTransform(RotateDegree)
                If ShowShadow = True Then
                    tgrPic.DrawString(WatermarkText, TextFont, brWmTextShadow, TextX2 + 2, TextY2 + 2)

                End If
                tgrPic.DrawString(WatermarkText, TextFont, brWmText, TextX2, TextY2)
                y = y + Math.Max(1, TextVSpacing + rectHeight)
            End While

        ElseIf TextHTiling = True And TextVTiling = True Then
            While y <= Target.Height + rectHeight
                While x <= Target.Width + rectWidth
                    tgrPic.ResetTransform()
                    tgrPic.TranslateTransform(x, y)
                    tgrPic.RotateTransform(RotateDegree)
                    If ShowShadow = True Then
                        tgrPic.DrawString(WatermarkText, TextFont, brWmTextShadow, TextX2 + 2, TextY2 + 2)

                    End If
                    tgrPic.DrawString(WatermarkText, TextFont, brWmText, TextX2, TextY2)
                    x = x + Math.Max(1, TextHSpacing + rectWidth)
                End While
                x = 0 + (rectWidth / 2)

                y = y + Math.Max(1, TextVSpacing + rectHeight)
            End While
        End If

        'And return our watermarked image
        tgrPic.Dispose() : brWmText.Dispose() : brWmTextShadow.Dispose()
        Return Target
    End Function
#End Region

#Region "Logo function"
    Public Function AddLogo(ByVal SourceImage As Image, ByVal Logo As Image) As Image
        'We create a bitmap with the source image
        Dim Target As New Bitmap(SourceImage)
        'We create a new graphics object from the Bitmap
        Dim tgrPic As Graphics = Graphics.FromImage(Target)

        'Next we create a color matrix which will be used to change the opacity of the logo
        Dim ColorMatrix As System.Drawing.Imaging.ColorMatrix

        ' Create an ImageAttributes object for the transparency settings.
        Dim ImAttributes As New System.Drawing.Imaging.ImageAttributes

        'We will need the width and height of the logo after the rotation
        Dim LogoWidth, LogoHeight, i As Integer
        'Store the initial values
        LogoWidth = Logo.Width

        LogoHeight = Logo.Height

        'We calculate the width & height of the bounding rectangle that will contain the rotated logo
        'code for calculating the width and height of a rectangle which will bound a rotation
        'in the range of 0-90.
        If LogoRotateDegree > 90 Then
            i = LogoRotateDegree Mod 90
        Else
            i = LogoRotateDegree
        End If

        'The code above normalized the rotation to the rotations 0 to 90.
        'The width and height of the bounding rectangle (i.e. the actual image) for a rotation
        'is calculated below using basic trigonometry and basic rules of right triangles. The sum
        'of the length of the two sides ADJCENT to a specific angle results in the WIDTH of the bounding
        'rectangle.
        'The sum of the lengths of the two sides OPPOSITE to a specific angle results in the HEIGHT of
        'the bounding rectangle.
        'Given these two simple rules, the following code calculates the actual width and height of the
        'bounding rectangle by treating the rectangle as four right angles each with the same angle
        'of orientation.
        Dim rectWidth, rectHeight As Integer
        rectWidth = Math.Round(Math.Cos(DegToRad(i)) * LogoWidth + _
         Math.Sin(DegToRad(i)) * LogoHeight)
        rectHeight = Math.Round(Math.Cos(DegToRad(i)) * LogoHeight + _
         Math.Sin(DegToRad(i)) * LogoWidth)


        'If the rotation degree is between 90 and 180, swap width and height of the bounding rectangle
        If (LogoRotateDegree >= 91 And LogoRotateDegree <= 179) Or (LogoRotateDegree >= 270 And LogoRotateDegree <= 359) Then

            Dim tmp As Integer
            tmp = rectWidth
            rectWidth = rectHeight
            rectHeight = tmp
        End If

        'The X & Y of the rotated logo
        Dim x, y, LogoX2, LogoY2 As Integer

        'We check if the logo shold be tiled horizontally and/or vertically

        'If not we draw the logo using the x & y transformations 
        'and define the location of the logo and the bounding rectangle of the paper based on the values of the preset transformations
        If LogoHTiling = False And LogoVTiling = False Then
            'The x & y initial values are negative so we can start drawing outside the visible part of the paper
            'This way we can prevent empty space at the edges and we have smooth positioning when moving the bounding rectangle.
            'We calculate the initial value as the center of the logo plus the center of the bounding rect 
            LogoX2 = -(Logo.Width) / 2
            LogoY2 = -(Logo.Height) / 2

            Select Case LogoPresetPlacing
                Case 0 'We use custom gravity
                    x = LogoX + (rectWidth / 2)
                    y = LogoY + (rectHeight / 2)
                Case ContentAlignment.TopLeft 'NorthWest
                    x = 0 + (rectWidth / 2)
                    y = 0 + (rectHeight / 2)
                Case ContentAlignment.TopCenter 'North
                    x = Target.Width / 2
                    y = 0 + (rectHeight / 2)
                Case ContentAlignment.TopRight 'NorthEast
                    x = Target.Width - (rectWidth / 2)
                    y = 0 + (rectHeight / 2)
                Case ContentAlignment.MiddleLeft 'West
                    x = 0 + (rectWidth / 2)
                    y = Target.Height / 2
                Case ContentAlignment.MiddleCenter 'Center
                    x = Target.Width / 2
                    y = Target.Height / 2
                Case ContentAlignment.MiddleRight 'East
                    x = Target.Width - (rectWidth / 2)
                    y = Target.Height / 2
                Case ContentAlignment.BottomLeft 'SouthWest
                    x = 0 + (rectWidth / 2)
                    y = Target.Height - (rectHeight / 2)
                Case ContentAlignment.BottomCenter 'South
                    x = Target.Width / 2
                    y = Target.Height - (rectHeight / 2)
                Case ContentAlignment.BottomRight 'SouthEast
                    x = Target.Width - (rectWidth / 2)
                    y = Target.Height - (rectHeight / 2)
            End Select

            'We apply the move up value if it is not 0
            If LogoMoveUp <> 0 Then
                y = y - LogoMoveUp
            End If

            'We apply the move left value if it is not 0
            If LogoMoveLeft <> 0 Then
                x = x - LogoMoveLeft
            End If
        Else
            'We initialize the x & y variables for the vertical tiling
            x = 0 + (rectWidth / 2)
            y = 0 + (rectHeight / 2)
            LogoX2 = -(LogoWidth) / 2
            LogoY2 = -(LogoHeight) / 2

            If LogoVTiling = True And LogoHTiling = False Then
                'We add the horizontal offset value to the starting x
                x = x + LogoX
            End If

            If LogoVTiling = False And LogoHTiling = True Then
                'And add the vertical offset value to the starting y
                y = y + LogoY
            End If
        End If


        'Next we set the opacity value of the logo image (the color matrix object element that holds this setting must
        'be a value between 0 - 1 where 0 is completely transparent and 1 is fully opaque
        Dim Val As Double = LogoOpacity / 100

        Dim mtx(4)() As Single
        mtx(0) = New Single() {1, 0, 0, 0, 0}
        mtx(1) = New Single() {0, 1, 0, 0, 0}
        mtx(2) = New Single() {0, 0, 1, 0, 0}
        mtx(3) = New Single() {0, 0, 0, CSng(Val), 0} ' opacity set to Val
        mtx(4) = New Single() {0, 0, 0, 0, 1}


        'Setup aColorMatrix
        ColorMatrix = New System.Drawing.Imaging.ColorMatrix(mtx)

        If IsTransparent = True Then

            'Setup ImageAttributes for the transparency of the logo.
            'A remap table replaces the selected color with a transparent color.

            ' Make the color replacement. This maps color1 to Transparent.
            Dim colorMap As New System.Drawing.Imaging.ColorMap
            colorMap.OldColor = TransparentColor
            colorMap.NewColor = Color.FromArgb(0, 0, 0, 0)

            ' Set the map to the image attributes.
            Dim mapArray(0) As System.Drawing.Imaging.ColorMap
            mapArray(0) = colorMap
            ImAttributes.SetRemapTable(mapArray, Imaging.ColorAdjustType.Bitmap)

        End If


        ' Set the color matrix attribute in the ImageAttributes.
        ImAttributes.SetColorMatrix(ColorMatrix, Imaging.ColorMatrixFlag.Default, _
            Imaging.ColorAdjustType.Bitmap)


        'Draw the logo
        If LogoHTiling = False And LogoVTiling = False Then
            tgrPic.TranslateTransform(x, y)
            tgrPic.RotateTransform(LogoRotateDegree)

            Dim destRect As New Rectangle(LogoX2, LogoY2, Logo.Width, Logo.Height)
            tgrPic.DrawImage(Logo, destRect, 0, 0, Logo.Width, Logo.Height, GraphicsUnit.Pixel, ImAttributes)

        ElseIf LogoHTiling = True And LogoVTiling = False Then
            While x <= Target.Width + rectWidth
                tgrPic.ResetTransform()
                tgrPic.TranslateTransform(x, y)
                tgrPic.RotateTransform(LogoRotateDegree)

                Dim destRect As New Rectangle(LogoX2, LogoY2, Logo.Width, Logo.Height)
                tgrPic.DrawImage(Logo, destRect, 0, 0, Logo.Width, Logo.Height, GraphicsUnit.Pixel, ImAttributes)
                x = x + Math.Max(1, LogoHSpacing + rectWidth)
            End While

        ElseIf LogoHTiling = False And LogoVTiling = True Then
            While y <= Target.Height + rectHeight
                tgrPic.ResetTransform()
                tgrPic.TranslateTransform(x, y)
                tgrPic.RotateTransform(LogoRotateDegree)
                Dim destRect As New Rectangle(LogoX2, LogoY2, Logo.Width, Logo.Height)
                tgrPic.DrawImage(Logo, destRect, 0, 0, Logo.Width, Logo.Height, GraphicsUnit.Pixel, ImAttributes)

                y = y + Math.Max(1, LogoVSpacing + rectHeight)
            End While

        ElseIf LogoHTiling = True And LogoVTiling = True Then
            While y <= Target.Height + rectHeight
                While x <= Target.Width + rectWidth
                    tgrPic.ResetTransform()
                    tgrPic.TranslateTransform(x, y)
                    tgrPic.RotateTransform(LogoRotateDegree)
                    Dim destRect As New Rectangle(LogoX2, LogoY2, Logo.Width, Logo.Height)
                    tgrPic.DrawImage(Logo, destRect, 0, 0, Logo.Width, Logo.Height, GraphicsUnit.Pixel, ImAttributes)
                    x = x + Math.Max(1, LogoHSpacing + rectWidth)
                End While
                x = 0 + (rectWidth / 2)

                y = y + Math.Max(1, LogoVSpacing + rectHeight)
            End While
        End If

        tgrPic.Dispose() : ImAttributes.Dispose()
        Return Target
    End Function
#End Region

#Region "uMark Function"
    Public Function AdduMark(ByVal SourceImage As Image) As Image
        'We create a bitmap with the source image
        Dim Target As New Bitmap(SourceImage)
        'We create a new graphics object from the Bitmap
        Dim tgrPic As Graphics = Graphics.FromImage(Target)
        'Declares a SizeF structure to measure the width & height of the text
        Dim sizeText As New SizeF
        Dim uMarkFont As New Font("Verdana", 10, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point)

        'Next we create a white brush
        Dim brWmText As New SolidBrush(Color.White)

        'Using MeasureString method we measure the text boundaries and save the in the sizeText object
        sizeText = tgrPic.MeasureString("uMark Professional Trial" & Chr(13) & Chr(10) & "www.landaren.com/umark", uMarkFont)

        Dim x As Integer = 0
        Dim y As Integer = Target.Height - sizeText.Height
        tgrPic.DrawString("uMark Professional Trial" & Chr(13) & Chr(10) & "www.landaren.com/umark", uMarkFont, brWmText, x, y)

        'And return our watermarked image
        tgrPic.Dispose() : uMarkFont.Dispose() : brWmText.Dispose()
        Return Target
    End Function
#End Region

#Region "Registry Functions"
    Public Sub SetRegValue(ByVal HKey As RegistryKey, ByVal SubKey As String, ByVal ValueName As String, ByVal ValueData As String)
        Try
            Dim CurrentKey As RegistryKey = HKey.CreateSubKey(SubKey)
            CurrentKey.SetValue(ValueName, ValueData)
            CurrentKey = Nothing
        Catch ex As Exception
        End Try
    End Sub

    Public Function GetRegValue(ByVal HKey As RegistryKey, ByVal SubKey As String, ByVal ValueName As String) As String
        Dim sValue As String
        Try
            Dim CurrentKey As RegistryKey = HKey.CreateSubKey(SubKey)
            sValue = CurrentKey.GetValue(ValueName)
        Catch ex As Exception
        End Try
        Return sValue
    End Function

    Public Sub DeleteRegKey(ByVal HKey As RegistryKey, ByVal SubKey As String)
        Try
            If Not (HKey.OpenSubKey(SubKey) Is Nothing) Then
                HKey.DeleteSubKeyTree(SubKey)
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Licensing"
    Private Sub CreateKey(ByVal strKey As String)
        Dim Temp(7) As Byte
        'Convert our strKey to Byte
        Dim Encoding As New System.Text.ASCIIEncoding()
        Encoding.GetBytes(strKey, 0, strKey.Length, Temp, 0)
        'Creates a Cryptography SHA1 objects    
        Dim HashSHA1 As New System.Security.Cryptography.SHA1CryptoServiceProvider
        Dim HashKey() As Byte = HashSHA1.ComputeHash(Temp)
        'Main Loop Fills in TheKey from HashKey
        For count As Integer = 0 To 7
            TheKey(count) = HashKey(count)
        Next
    End Sub

    Private Function Decrypt(ByVal Data As String) As String
        Try
            'Convert our input string into a Byte array
            Dim InputByteArray() As Byte = Convert.FromBase64String(Data)
            'Create our Memory Stream object to store the decrypted data
            Dim ms As New MemoryStream(InputByteArray, 0, InputByteArray.Length)
            'Create our decryption object
            Dim RMCrypto As New System.Security.Cryptography.RijndaelManaged()
            'Initialize our cryptography object
            Dim cs As New CryptoStream(ms, RMCrypto.CreateDecryptor(TheKey, vector), CryptoStreamMode.Read)
            'Create our Stream reader to read the Memory stream containing the decrypted bytes
            Dim Reader As New StreamReader(cs)
            'Return the decrypted data
            Return Reader.ReadToEnd
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    Private Sub CheckLicense()
        Dim LicensePath As String = Application.StartupPath & "\uMarkLicense.ulc"
        If File.Exists(LicensePath) Then
            Try
                Dim fOpen As New StreamReader(LicensePath)
                Dim eValue As String = fOpen.ReadToEnd
                fOpen.Close()
                fOpen = Nothing
                CreateKey("CHANGEME")
                eValue = Decrypt(eValue)
                Dim i As String = eValue.Substring(eValue.IndexOf("LicenseHolder:") + Len("LicenseHolder:"))
                ClientName = i.Substring(0, i.IndexOf(Chr(13) & Chr(10)))
                i = eValue.Substring(eValue.IndexOf("LicenseDate:") + Len("LicenseDate:"))
                PurchaseDate = i.Substring(0, i.IndexOf(Chr(13) & Chr(10)))
            Catch ex As Exception
                MsgBox("No valid license found. Please purchase a license for uMark Professional and copy it to the installation directory of uMark Professional.", MsgBoxStyle.Critical)
                End
            End Try
        Else
            MsgBox("No valid license found. Please purchase a license for uMark Professional and copy it to the installation directory of uMark Professional.", MsgBoxStyle.Critical)
            End
        End If
    End Sub
#End Region

#Region "Tips"
    Private Sub ReadTips()
        If File.Exists(Application.StartupPath & "\Tips.xml") Then
            Dim Reader As New XmlTextReader(Application.StartupPath & "\Tips.xml")
            While Reader.Read
                If Reader.Name <> String.Empty Then
                    If Reader.Name = "Tip" And Reader.NodeType = XmlNodeType.Element Then
                        htTips.Add(Reader("ID"), Reader.ReadString)
                    End If
                End If
            End While
            GetShuffledArray(htTips.Count)
            CurrentTip = 0
            Reader.Close()
            Reader = Nothing
        End If
    End Sub

    Private Sub GetShuffledArray(ByVal Len As Integer)
        ReDim Nums(Len - 1)
        ' Create a Random object.
        Dim rnd As New Random(Now.Second)
        Dim num, lastnum, i As Integer, ToEnd As Boolean
        ' Initialize the array values.
        For i = 0 To Len - 1
            Nums(i) = i + 1
        Next i

        'Now shuffle the array elements.
        For i = 0 To 50
            ' Pick a random index.
            num = rnd.Next(0, Len)
            If ToEnd Then
                ' Swap the picked element with the first one.
                lastnum = Nums(0)
                Nums(0) = Nums(num)
            Else
                ' Swap the picked element with the last one.
                lastnum = Nums(Len - 1)
                Nums(Len - 1) = Nums(num)
            End If
            ' Put the element using the last used index.
            Nums(num) = lastnum
            ' Swap directions.
            ToEnd = Not ToEnd
        Next i
    End Sub

#End Region

#Region "Shell Handler"
    Private Function SetFirstRunRegistry()
        If GetRegValue(Registry.CurrentUser, "Software\Landaren\uMark Pro", "InstallPath") = "" Then
            SetRegValue(Registry.CurrentUser, "Software\Landaren\uMark Pro", "Tips", "1")
            SetRegValue(Registry.CurrentUser, "Software\Landaren\uMark Pro", "InstallPath", Application.StartupPath)

            'InstallationDate
            Dim installDate As Date = GetInstallationDate()
            Dim nonDate As Date = New Date(1000, 1, 1)
            If installDate.Equals(nonDate) Then
                SetInstallationDate(Now())
            End If


            If MsgBox("Would you like to add uMark Professional to Windows Explorer context menu?", _
                MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                AddToExplorer()
            End If
        End If
    End Function

    Public Sub AddToExplorer()
        '---add the key (to the .bmp file type) where uMark should appear---
        '---first check if key has already been created. If it has then
        '       retain key otherwise create a key with unique name---
        Dim sKey As String = GetRegValue(Registry.ClassesRoot, ".bmp", "")
        If sKey = "" Then
            sKey = "bmpfile"
            SetRegValue(Registry.ClassesRoot, ".bmp", "", sKey)
        End If
        '--now add the command to open uMark in the context menu---
        SetRegValue(Registry.ClassesRoot, sKey + "\shell\Add Watermark\command", "", """" + Application.ExecutablePath + """ ""%1""")

        'add the key (to the .jpg file type) where uMark should appear
        'first check if key has already been created. If it has then
        '       retain key otherwise create a key with unique name
        sKey = GetRegValue(Registry.ClassesRoot, ".jpg", "")
        If sKey = "" Then
            sKey = "jpegfile"
            SetRegValue(Registry.ClassesRoot, ".jpg", "", sKey)
        End If
        'now add the command to open uMark in the context menu
        SetRegValue(Registry.ClassesRoot, sKey + "\shell\Add Watermark\command", "", """" + Application.ExecutablePath + """ ""%1""")

        'add the key (to the .jpeg file type) where uMark should appear
        'first check if key has already been created. If it has then
        '       retain key otherwise create a key with unique name
        sKey = GetRegValue(Registry.ClassesRoot, ".jpeg", "")
        If sKey = "" Then
            sKey = "jpegfile"
            SetRegValue(Registry.ClassesRoot, ".jpeg", "", sKey)
        End If
        'now add the command to open uMark in the context menu
        SetRegValue(Registry.ClassesRoot, sKey + "\shell\Add Watermark\command", "", """" + Application.ExecutablePath + """ ""%1""")

        'add the key (to the .gif file type) where uMark should appear
        'first check if key has already been created. If it has then
        '       retain key otherwise create a key with unique name
        sKey = GetRegValue(Registry.ClassesRoot, ".gif", "")
        If sKey = "" Then
            sKey = "giffile"
            SetRegValue(Registry.ClassesRoot, ".gif", "", sKey)
        End If
        'now add the command to open uMark in the context menu
        SetRegValue(Registry.ClassesRoot, sKey + "\shell\Add Watermark\command", "", """" + Application.ExecutablePath + """ ""%1""")

        'add the key (to the .png file type) where uMark should appear
        'first check if key has already been created. If it has then
        '       retain key otherwise create a key with unique name
        sKey = GetRegValue(Registry.ClassesRoot, ".png", "")
        If sKey = "" Then
            sKey = "pngfile"
            SetRegValue(Registry.ClassesRoot, ".png", "", sKey)
        End If
        'now add the command to open uMark in the context menu
        SetRegValue(Registry.ClassesRoot, sKey + "\shell\Add Watermark\command", "", """" + Application.ExecutablePath + """ ""%1""")

        'add the key (to the .tif file type) where uMark should appear
        'first check if key has already been created. If it has then
        '       retain key otherwise create a key with unique name
        sKey = GetRegValue(Registry.ClassesRoot, ".tif", "")
        If sKey = "" Then
            sKey = "tifffile"
            SetRegValue(Registry.ClassesRoot, ".tif", "", sKey)
        End If
        'now add the command to open uMark in the context menu
        SetRegValue(Registry.ClassesRoot, sKey + "\shell\Add Watermark\command", "", """" + Application.ExecutablePath + """ ""%1""")

        'add the key (to the .tiff file type) where uMark should appear
        'first check if key has already been created. If it has then
        '       retain key otherwise create a key with unique name
        sKey = GetRegValue(Registry.ClassesRoot, ".tiff", "")
        If sKey = "" Then
            sKey = "tifffile"
            SetRegValue(Registry.ClassesRoot, ".tiff", "", sKey)
        End If
        'now add the command to open uMark in the context menu
        SetRegValue(Registry.ClassesRoot, sKey + "\shell\Add Watermark\command", "", """" + Application.ExecutablePath + """ ""%1""")
        SetRegValue(Registry.CurrentUser, "Software\Landaren\uMark Pro", "Add", "1")
    End Sub

    Public Sub RemoveFromExplorer()
        '----delete the command from the context menu----
        Dim sKey As String = GetRegValue(Registry.ClassesRoot, ".bmp", "")
        DeleteRegKey(Registry.ClassesRoot, sKey + "\shell\Add Watermark")
        sKey = GetRegValue(Registry.ClassesRoot, ".jpg", "")
        DeleteRegKey(Registry.ClassesRoot, sKey + "\shell\Add Watermark")
        sKey = GetRegValue(Registry.ClassesRoot, ".jpeg", "")
        DeleteRegKey(Registry.ClassesRoot, sKey + "\shell\Add Watermark")
        sKey = GetRegValue(Registry.ClassesRoot, ".gif", "")
        DeleteRegKey(Registry.ClassesRoot, sKey + "\shell\Add Watermark")
        sKey = GetRegValue(Registry.ClassesRoot, ".png", "")
        DeleteRegKey(Registry.ClassesRoot, sKey + "\shell\Add Watermark")
        sKey = GetRegValue(Registry.ClassesRoot, ".tif", "")
        DeleteRegKey(Registry.ClassesRoot, sKey + "\shell\Add Watermark")
        sKey = GetRegValue(Registry.ClassesRoot, ".tiff", "")
        DeleteRegKey(Registry.ClassesRoot, sKey + "\shell\Add Watermark")
        SetRegValue(Registry.CurrentUser, "Software\Landaren\uMark Pro", "Add", "0")
    End Sub
#End Region

#Region "Trial"

    Private Function GetInstallationDate() As Date
        Try
            Dim DateStr1 As String = GetRegValue(Registry.LocalMachine, "Software\Microsoft\WHoldParameters", "")
            Dim DateStr2 As String = GetRegValue(Registry.LocalMachine, "Software\HTPOTUE\XP", "")
            Dim DateStr3 As String = GetRegValue(Registry.LocalMachine, "Software\DeviceGroups\Group2\CLSID", "")
            Dim pDate2, pDate1, pDate3, pDate As Date
            CreateKey("CHANGEME")
            Dim ValidDatesCount As Integer = 0


            If DateStr1 <> "" Then
                Try
                    DateStr1 = Decrypt(DateStr1)
                    Dim yr As Integer = DateStr1.Split("_")(2)
                    Dim mth As Integer = DateStr1.Split("_")(0)
                    Dim dy As Integer = DateStr1.Split("_")(1)
                    pDate1 = New Date(yr, mth, dy)
                    ValidDatesCount += 1
                Catch ex As Exception

                End Try
            End If


            If DateStr2 <> "" Then
                Try
                    DateStr2 = Decrypt(DateStr2)
                    Dim yr As Integer = DateStr2.Split("_")(2)
                    Dim mth As Integer = DateStr2.Split("_")(0)
                    Dim dy As Integer = DateStr2.Split("_")(1)
                    pDate2 = New Date(yr, mth, dy)
                    ValidDatesCount += 1
                Catch ex As Exception

                End Try
            End If


            If DateStr3 <> "" Then
                Try

                    DateStr3 = Decrypt(DateStr3)
                    Dim yr As Integer = DateStr3.Split("_")(2)
                    Dim mth As Integer = DateStr3.Split("_")(0)
                    Dim dy As Integer = DateStr3.Split("_")(1)
                    pDate3 = New Date(yr, mth, dy)
                    ValidDatesCount += 1
                Catch ex As Exception

                End Try
            End If


            If ValidDatesCount < 3 And ValidDatesCount > 0 Then
                If pDate1 <> Nothing Then
                    pDate = pDate1
                End If
                If pDate2 <> Nothing Then
                    pDate = pDate2
                End If
                If pDate3 <> Nothing Then
                    pDate = pDate3
                End If

                'Write the current found date to the other registry entries
                SetInstallationDate(pDate)
                pDate1 = pDate
                pDate2 = pDate
                pDate3 = pDate

            ElseIf ValidDatesCount = 0 Then
                Return New Date(1000, 1, 1)
            End If
            ' If everything is ok we will have 3 similar dates stored on the registry
            ' We check for 2 similar dates and then for the third one. 
            If pDate2.Equals(pDate2) And pDate1.Equals(pDate3) Then
                'Return the valid installation date
                Return pDate1
            Else
                Return New Date(1000, 1, 1)
            End If
        Catch ex As Exception
            Return New Date(1000, 1, 1)
        End Try

    End Function

    Private Sub SetInstallationDate(ByVal eDate As Date)
        Dim strDate As String = eDate.Month & "_" & eDate.Day & "_" & eDate.Year
        CreateKey("CHANGEME")
        strDate = Encrypt(strDate)
        SetRegValue(Registry.LocalMachine, "Software\Microsoft\WHoldParameters", "", strDate)
        SetRegValue(Registry.LocalMachine, "Software\HTPOTUE\XP", "", strDate)
        SetRegValue(Registry.LocalMachine, "Software\DeviceGroups\Group1\CLSID", "", Encrypt(strDate))
        SetRegValue(Registry.LocalMachine, "Software\DeviceGroups\Group2\CLSID", "", strDate)
        SetRegValue(Registry.LocalMachine, "Software\DeviceGroups\Group3\CLSID", "", Encrypt(strDate))

    End Sub

    Private Function Encrypt(ByVal Data As String) As String
        Try
            'Encode input string to an array of bytes
            Dim UE As New UTF8Encoding()
            Dim DB() As Byte = UE.GetBytes(Data)
            'Create our memory stream that will hold the encrypted data
            Dim ms As New MemoryStream()
            'Create our encryption object
            Dim RMCrypto As New System.Security.Cryptography.RijndaelManaged()
            'Initialize our encryption object
            Dim cs As New CryptoStream(ms, RMCrypto.CreateEncryptor(TheKey, vector), CryptoStreamMode.Write)
            'Write the encrypted data to our Memory stream
            cs.Write(DB, 0, DB.Length)
            'Flush the buffer
            cs.FlushFinalBlock()
            'Convert the encrypted data to string for storage
            Return Convert.ToBase64String(ms.GetBuffer, 0, ms.Length)

        Catch ex As Exception
            MsgBox(ex)
            Exit Function
        End Try
    End Function

    Public Sub ChecknExit()
        If DateDiff(DateInterval.Day, InstallationDate, Now) > 15 Then
            Process.Start(GetBuyNowURL())
            End
        End If
    End Sub

    Public Function GetBuyNowURL() As String
        Return "http://www.landaren.com/umark/order.aspx?o=PrpTrial"
    End Function

#End Region

    Private Function DegToRad(ByVal degrees As Double) As Double
        'We dont have to normalize degree because we will always pass value between 0-90
        Return degrees * Math.PI / 180
    End Function



End Module
