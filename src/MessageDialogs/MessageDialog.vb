Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Namespace MessageDialogs
    Partial Friend Class MessageDialog

#Region "Private Field"
        ''' <summary>
        ''' Holds the MessageDialog built at the start of each MessageBoxDialogBox call; building it
        ''' is what puts a new Form into WinMsg through the private constructor.
        ''' </summary>
        Private Shared instance As Object
        ''' <summary>
        ''' The seven button fields are WithEvents, so storing a new Button in one moves the Handles
        ''' clauses below from the old button to the new one. BtnClick also compares the sender with
        ''' these references to pick the result. A field keeps its last button after a dialog
        ''' closes, even when the next layout does not use that button.
        ''' </summary>
        Private Shared WithEvents CmdOk As Button
        Private Shared WithEvents CmdYes As Button
        Private Shared WithEvents CmdNo As Button
        Private Shared WithEvents CmdCancel As Button
        Private Shared WithEvents CmdAbort As Button
        Private Shared WithEvents CmdRetry As Button
        Private Shared WithEvents CmdIgnore As Button
        ''' <summary>
        ''' The dialog form being built or shown; its Paint event drives PaintMsgBoxBackground.
        ''' BtnClick and MessageBoxDialogBox set it to Nothing once the form is disposed.
        ''' </summary>
        Private Shared WithEvents WinMsg As Form
        ''' <summary>
        ''' Top strip that takes the place of a title bar: it paints the title itself, and its mouse
        ''' events drag the form.
        ''' </summary>
        Private Shared WithEvents LblHeader As Label
        Private Shared WithEvents WinMessage As Label
        ''' <summary>
        ''' Picture box at the left that holds the system icon bitmap, or no image for
        ''' MessageBoxIcon.None.
        ''' </summary>
        Private Shared iconPicture As Object
        ''' <summary>
        ''' Wrap width passed to every measurement, so longer text wraps onto more lines instead of
        ''' widening the form.
        ''' </summary>
        Private Shared maxTextWidth As Integer
        ''' <summary>
        ''' Set in MessageBoxDialogBox before any control is built; LoadEntireDesignMsgBox sizes the
        ''' form from these and SetLoadEntireButton places the buttons from them, so they must be
        ''' computed first.
        ''' </summary>
        Private Shared formWidth As Integer
        Private Shared formHeight As Integer
        ''' <summary>
        ''' Measured title width, which already carries the 100 pixels of padding from
        ''' FindMaxTotalSize, plus 35 more whenever either text is non-empty.
        ''' </summary>
        Private Shared titleWidth As Integer
        ''' <summary>
        ''' Measured message size; the message label is messageWidth - 30 wide and messageHeight
        ''' tall.
        ''' </summary>
        Private Shared messageWidth As Integer
        Private Shared messageHeight As Integer
        Private Shared reservedValue As Integer
        ''' <summary>
        ''' One font shared by the form, both labels and the title drawing, and also used for all
        ''' measuring, so the measured sizes match the drawn text.
        ''' </summary>
        Private Shared dialogFont As Object
        ''' <summary>
        ''' Point where the mouse was pressed on the header, in header coordinates; MessageMouseMove
        ''' measures each drag step from it.
        ''' </summary>
        Private Shared mouseDownLocation As Point
        Private Shared dragOffset As Size
        Private Shared messageSize As Size
        Private Shared buttonsStyle As MessageBoxButtons
        Private Shared defaultButtonStyle As MessageBoxDefaultButton
        ''' <summary>
        ''' Last result returned by any Show overload.
        ''' </summary>
        Private Shared showResult As DialogResult
        Private Shared resultValue As DialogResult
        ''' <summary>
        ''' The current texts; titleText is read again by PaintTitleBoxBar on every repaint, so it
        ''' must stay a String while the dialog is open.
        ''' </summary>
        Private Shared messageText As Object
        Private Shared titleText As Object
#End Region

#Region "Form Constructure"
        ''' <summary>
        ''' Runs once, before the class is first used, so the wrap width follows the working area as
        ''' it was at that moment. It also builds the shared 9-point font, whose family name comes
        ''' from Resources2.ResourceStrings.ahak.
        ''' </summary>
        Shared Sub New()
            InitializeLibrary()
            Dim workingArea As Rectangle = GetWorkingArea()
            ' CInt rounds the product: a working area 1366 pixels wide gives 1366 * 0.8 = 1092.8,
            ' which becomes 1093.
            maxTextWidth = CInt(workingArea.Width * 0.8)
            formWidth = 0
            formHeight = 0
            titleWidth = 0
            messageWidth = 0
            messageHeight = 0
            reservedValue = 0
            dialogFont = New Font(Resources2.ResourceStrings.ahak(7344), 9, FontStyle.Regular)
            messageText = String.Empty
            titleText = String.Empty
        End Sub

        ''' <summary>
        ''' Only MessageBoxDialogBox creates instances. Each new instance stores a brand-new Form in
        ''' WinMsg, which gives the measuring code a control to draw on and moves the Paint handler
        ''' to that form.
        ''' </summary>
        Private Sub New()
            InitializeLibrary()
            dnn(Me)
            SetDialogFormInstance(New Form())
        End Sub
#End Region

#Region "Public Methods"
        ''' <summary>
        ''' Each overload fills in whatever is missing (empty title, no icon, an OK button, the
        ''' first button as default), keeps the result in showResult and returns it. Message and
        ''' title must be Strings, because they are cast and trimmed during sizing.
        ''' </summary>
        Public Shared Function Show(ByVal message As Object) As DialogResult
            showResult = ShowMessageDialog(message, String.Empty, MessageBoxIcon.None, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1)
            Return showResult
        End Function

        Public Shared Function Show(ByVal message As Object, ByVal title As Object) As DialogResult
            showResult = ShowMessageDialog(message, title, MessageBoxIcon.None, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1)
            Return showResult
        End Function

        Public Shared Function Show(ByVal message As Object, ByVal title As Object, ByVal icon As MessageBoxIcon) As DialogResult
            showResult = ShowMessageDialog(message, title, icon, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1)
            Return showResult
        End Function

        Public Shared Function Show(ByVal message As Object, ByVal title As Object, ByVal icon As MessageBoxIcon, ByVal buttons As MessageBoxButtons) As DialogResult
            showResult = ShowMessageDialog(message, title, icon, buttons, MessageBoxDefaultButton.Button1)
            Return showResult
        End Function

        ''' <summary>
        ''' The full overload passes every argument through unchanged.
        ''' </summary>
        Public Shared Function Show(ByVal message As Object, ByVal title As Object, ByVal icon As MessageBoxIcon, ByVal buttons As MessageBoxButtons, ByVal defaultButton As MessageBoxDefaultButton) As DialogResult
            showResult = ShowMessageDialog(message, title, icon, buttons, defaultButton)
            Return showResult
        End Function
#End Region

#Region "DialogBox Code"
        ''' <summary>
        ''' Sets up the form from formWidth and formHeight, so sizing must already be done. With no
        ''' border, caption, control box, icon or taskbar entry, the window has no system title bar;
        ''' the header label draws the title and handles dragging instead. An opacity of 0.9 leaves
        ''' the dialog slightly see-through.
        ''' </summary>
        Private Shared Sub LoadEntireDesignMsgBox()
            Dim frmWinMsg As Form = DirectCast(GetDialogFormInstance(), Form)
            SetFormText(frmWinMsg, String.Empty)
            SetFormSize(frmWinMsg, New Size(formWidth, formHeight))
            SetStartPosition(frmWinMsg, FormStartPosition.CenterParent)
            SetFormBorderStyle(frmWinMsg, FormBorderStyle.None)
            SetShowInTaskbar(frmWinMsg, False)
            SetShowIcon(frmWinMsg, False)
            SetControlBox(frmWinMsg, False)
            SetOpacity(frmWinMsg, 0.9)
            SetControlFont(frmWinMsg, dialogFont)
            RefreshControl(frmWinMsg)
        End Sub

        ''' <summary>
        ''' A new label is made for each dialog and stored through SetHeaderLabelInstance, so its
        ''' paint and mouse handlers attach to it. Its Text stays empty because PaintTitleBoxBar
        ''' draws titleText itself. Docked at the top and 24 pixels tall, it leaves the picture and
        ''' the message to start 8 pixels lower, at y 32.
        ''' </summary>
        Private Shared Sub LoadEntireDesignHeaderLabel()
            SetHeaderLabelInstance(New Label())
            Dim headerLabel As Label = DirectCast(GetHeaderLabelInstance(), Label)
            SetLabelText(headerLabel, String.Empty)
            SetLabelAutoSize(headerLabel, False)
            SetDock(headerLabel, DockStyle.Top)
            SetBackColor(headerLabel, GetTransparentColor())
            SetLabelTextAlign(headerLabel, ContentAlignment.MiddleLeft)
            SetHeight(headerLabel, 24)
            SetControlFont(headerLabel, dialogFont)
            SendToBack2(headerLabel)
            SetVisible(headerLabel, True)
            RefreshControl(headerLabel)
        End Sub

        ''' <summary>
        ''' The 35x35 box at (8, 32) covers x 8 to 43, which leaves a 5-pixel gap before the message
        ''' label at x 48.
        ''' </summary>
        Private Shared Sub LoadEntirePicture()
            iconPicture = New PictureBox()
            Dim picture As PictureBox = DirectCast(iconPicture, PictureBox)
            SetSize(picture, New Size(35, 35))
            SetLocation(picture, New Point(8, 32))
            SetBackColor(picture, GetTransparentColor())
            SetPictureBorderStyle(picture, BorderStyle.None)
            SendToBack2(picture)
            SetVisible(picture, True)
            RefreshControl(picture)
        End Sub

        ''' <summary>
        ''' AutoSize is off so the measured size holds; the text is set later in
        ''' MessageBoxDialogBox. Example: a message measured at 200 wide becomes messageWidth 300,
        ''' so the label is 270 wide and spans x 48 to 318 of a form 360 wide.
        ''' </summary>
        Private Shared Sub LoadEntireDesignErrMsg()
            SetMessageLabelInstance(New Label())
            Dim messageLabel As Label = DirectCast(GetMessageLabelInstance(), Label)
            SetLabelText(messageLabel, String.Empty)
            SetSize(messageLabel, New Size(messageWidth - 30, messageHeight))
            SetLocation(messageLabel, New Point(48, 32))
            SetLabelAutoSize(messageLabel, False)
            SetControlFont(messageLabel, dialogFont)
            SetLabelTextAlign(messageLabel, ContentAlignment.TopLeft)
            SetBackColor(messageLabel, GetTransparentColor())
            SendToBack2(messageLabel)
            SetVisible(messageLabel, True)
            RefreshControl(messageLabel)
        End Sub

        ''' <summary>
        ''' Reads the fields filled by the header, picture and message steps, so those three must
        ''' run before this one.
        ''' </summary>
        Private Shared Sub LoadEntireControls()
            Dim frmWinMsg As Form = DirectCast(GetDialogFormInstance(), Form)
            AddControl(GetControls(frmWinMsg), GetHeaderLabelInstance())
            AddControl(GetControls(frmWinMsg), iconPicture)
            AddControl(GetControls(frmWinMsg), GetMessageLabelInstance())
            RefreshControl(frmWinMsg)
        End Sub

        ''' <summary>
        ''' Styles one button and adds it to the form. Each button gets its own 9-point font, whose
        ''' family name comes from a resource string. The Disposed handler frees that font when the
        ''' button is disposed, which happens when the form is disposed together with its child
        ''' controls. Anchoring to bottom, left and right keeps the button tied to those edges if
        ''' the form is resized.
        ''' </summary>
        Private Shared Sub LayoutButton(ByVal control As Object, ByVal caption As Object, ByVal buttonSize As Size, ByVal location As Point)
            Dim btn As Button = DirectCast(control, Button)
            BringToFront2(btn)
            SetSize(btn, buttonSize)
            SetButtonText(btn, caption)
            SetButtonBackColor(btn, GetTransparentColor())
            SetBorderSize(GetFlatAppearance(btn), 0)
            SetLocation(btn, location)
            SetAnchor(btn, AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right)
            SetButtonTextAlign(btn, ContentAlignment.MiddleCenter)
            Dim btnFont As New Font(Resources2.ResourceStrings.ahak(7364), 9, FontStyle.Regular)
            SetControlFont(btn, btnFont)
            AddHandler btn.Disposed, Sub(s, ev) btnFont.Dispose()
            SetFlatStyle(btn, FlatStyle.Flat)
            SetVisible(btn, True)
            RefreshControl(btn)
            ' By the time the button joins the form, the caller has already stored it in its
            ' WithEvents field, so its handlers are wired.
            AddControl(GetControls(GetDialogFormInstance()), control)
        End Sub

        ''' <summary>
        ''' Measures text on a Graphics created from the current dialog form, so WinMsg must already
        ''' hold a form; the constructor makes sure of that. MeasureString wraps at messageWidth2,
        ''' and 100 is added only to the width. Example: a measurement of 212.4 by 28.7 gives
        ''' Size(312, 29).
        ''' </summary>
        Private Shared Function FindMaxTotalSize(ByVal txtMsg As Object, ByVal messageWidth2 As Integer, ByVal fnt2 As Object) As Size
            Dim gfx As Graphics = DirectCast(CreateGraphics2(GetDialogFormInstance()), Graphics)
            Dim measured As SizeF = MeasureString2(gfx, txtMsg, fnt2, messageWidth2)
            DisposeGraphics(gfx)
            Dim s As Size = New Size(ToShort(measured.Width + 100), ToShort(measured.Height))
            Return s
        End Function

        ''' <summary>
        ''' Each case makes new buttons, stores each one in its WithEvents field and lays it out
        ''' 56x24 at y = formHeight - 65. For a form 135 high that is y 70, so the buttons end at y
        ''' 94. Horizontal places are set relative to formWidth / 2. Any MessageBoxButtons value not
        ''' listed creates no button.
        ''' </summary>
        Private Shared Sub SetLoadEntireButton(ByVal bButton As MessageBoxButtons)
            Dim Coordinate As Size = New Size(56, 24)
            Dim position1 As Integer = formHeight - 65

            Select Case bButton
                Case MessageBoxButtons.OK
                    ConfigureOkButton(New Button())
                    ' "/" is floating division and CInt rounds halves to even. A form 300 wide
                    ' puts OK at x 114; a width of 301 gives 150.5 - 36 = 114.5, which also
                    ' becomes 114.
                    ApplyButtonLayout(GetOkButtonInstance(), Resources2.ResourceStrings.ahak(7432), Coordinate, New Point(CInt(formWidth / 2 - 36), position1))

                Case MessageBoxButtons.OKCancel
                    'OK
                    ConfigureOkButton(New Button())
                    ' In a two-button layout the left button sits at the center minus 56 and the
                    ' right one at the center, so they meet in the middle: for a width of 300 they
                    ' span 94 to 150 and 150 to 206.
                    ApplyButtonLayout(GetOkButtonInstance(), Resources2.ResourceStrings.ahak(7432), Coordinate, New Point(CInt(formWidth / 2 - 56), position1))
                    'Cancel
                    ConfigureCancelButton(New Button())
                    ApplyButtonLayout(GetCancelButtonInstance(), Resources2.ResourceStrings.ahak(7442), Coordinate, New Point(CInt(formWidth / 2), position1))

                Case MessageBoxButtons.AbortRetryIgnore
                    'Abort
                    ConfigureAbortButton(New Button())
                    ' In a three-button layout the buttons sit at the center minus 84, minus 28
                    ' and plus 28: for a width of 300 they span 66 to 122, 122 to 178 and 178 to
                    ' 234, centered on 150.
                    ApplyButtonLayout(GetAbortButtonInstance(), Resources2.ResourceStrings.ahak(7382), Coordinate, New Point(CInt(formWidth / 2 - 84), position1))
                    'Retry
                    ConfigureRetryButton(New Button())
                    ApplyButtonLayout(GetRetryButtonInstance(), Resources2.ResourceStrings.ahak(7398), Coordinate, New Point(CInt(formWidth / 2 - 28), position1))
                    'Ignore
                    ConfigureIgnoreButton(New Button())
                    ApplyButtonLayout(GetIgnoreButtonInstance(), Resources2.ResourceStrings.ahak(7414), Coordinate, New Point(CInt(formWidth / 2 + 28), position1))

                Case MessageBoxButtons.YesNoCancel
                    'Yes
                    ConfigureYesButton(New Button())
                    ApplyButtonLayout(GetYesButtonInstance(), Resources2.ResourceStrings.ahak(7460), Coordinate, New Point(CInt(formWidth / 2 - 84), position1))
                    'No
                    ConfigureNoButton(New Button())
                    ApplyButtonLayout(GetNoButtonInstance(), Resources2.ResourceStrings.ahak(7472), Coordinate, New Point(CInt(formWidth / 2 - 28), position1))
                    'Cancel
                    ConfigureCancelButton(New Button())
                    ApplyButtonLayout(GetCancelButtonInstance(), Resources2.ResourceStrings.ahak(7442), Coordinate, New Point(CInt(formWidth / 2 + 28), position1))

                Case MessageBoxButtons.YesNo
                    'Yes
                    ConfigureYesButton(New Button())
                    ApplyButtonLayout(GetYesButtonInstance(), Resources2.ResourceStrings.ahak(7460), Coordinate, New Point(CInt(formWidth / 2 - 56), position1))
                    'No
                    ConfigureNoButton(New Button())
                    ApplyButtonLayout(GetNoButtonInstance(), Resources2.ResourceStrings.ahak(7472), Coordinate, New Point(CInt(formWidth / 2), position1))

                Case MessageBoxButtons.RetryCancel
                    'Retry
                    ConfigureRetryButton(New Button())
                    ApplyButtonLayout(GetRetryButtonInstance(), Resources2.ResourceStrings.ahak(7398), Coordinate, New Point(CInt(formWidth / 2 - 56), position1))
                    'Cancel
                    ConfigureCancelButton(New Button())
                    ApplyButtonLayout(GetCancelButtonInstance(), Resources2.ResourceStrings.ahak(7442), Coordinate, New Point(CInt(formWidth / 2), position1))
            End Select
        End Sub
#End Region

#Region "Private Methods"
        ''' <summary>
        ''' The order here matters. The form is created first because measuring draws on it. Then
        ''' the sizes are computed, the controls and buttons are built from those sizes, and the
        ''' default button is chosen. The modal show comes last and blocks until the form is closed
        ''' or disposed.
        ''' </summary>
        Private Shared Function MessageBoxDialogBox(ByVal msg As Object, ByVal title As Object, ByVal icon As MessageBoxIcon, ByVal buttons As MessageBoxButtons, ByVal defButton As MessageBoxDefaultButton) As DialogResult
            instance = Nothing
            ' Building the instance replaces WinMsg with a fresh Form for this dialog.
            instance = New MessageDialog()
            messageText = msg
            titleText = title

            ' Both texts are trimmed only for measuring and for the emptiness tests. A non-String
            ' argument makes DirectCast throw InvalidCastException, and Nothing fails with a
            ' NullReferenceException in Trim.
            Dim titleSize As Size = MeasureButtonSize(TrimString(titleText), maxTextWidth, dialogFont)
            titleWidth = titleSize.Width
            messageSize = MeasureButtonSize(TrimString(messageText), maxTextWidth, dialogFont)
            messageWidth = messageSize.Width
            messageHeight = messageSize.Height

            ' If both texts are empty the form is 300x135; otherwise the title width grows by 35.
            ' A title alone gives a width of at least 300 and a height of 135. When the message
            ' has text, the form is the message size plus 60 wide and plus 120 high, at least
            ' 300x135. Example: a message measured as 300x30 gives a 360x150 form.
            Dim bothEmpty As Boolean = GetStringLength(TrimString(messageText)) = 0 And GetStringLength(TrimString(titleText)) = 0
            If bothEmpty Then
                formWidth = 300
                formHeight = 135
            Else
                titleWidth = titleWidth + 35
                Dim titleOnly As Boolean = GetStringLength(TrimString(titleText)) > 0 And GetStringLength(TrimString(messageText)) = 0
                If titleOnly Then
                    formWidth = Max(titleWidth, 300)
                    formHeight = 135
                Else
                    formWidth = messageWidth + 60
                    formHeight = messageHeight + 120
                    ' Once both-empty and title-only are excluded, the message is non-empty here,
                    ' so exactly one of messageOnly and bothFilled is true.
                    Dim messageOnly As Boolean = GetStringLength(TrimString(titleText)) = 0 And GetStringLength(TrimString(messageText)) > 0
                    If messageOnly Then
                        formWidth = Max(formWidth, 300)
                        formHeight = Max(formHeight, 135)
                    Else
                        Dim bothFilled As Boolean = GetStringLength(TrimString(titleText)) > 0 And GetStringLength(TrimString(messageText)) > 0
                        If bothFilled Then
                            ' A longer title widens the form: a title measured at 250 gives
                            ' titleWidth 250 + 100 + 35 = 385, which beats a form width of 360.
                            formWidth = Max(Max(titleWidth, formWidth), 300)
                            formHeight = Max(formHeight, 135)
                        End If
                    End If
                End If
            End If

            ' The form is configured first from formWidth and formHeight, then the header, icon
            ' and message label are built. ApplyLabelLayout must come last because it adds those
            ' three controls to the form.
            ApplyFormConfig()
            ApplyHeaderConfig()
            ApplyIconConfig()
            ApplyMessageConfig()
            ApplyLabelLayout()
            ' The label gets the untrimmed msg, so leading or trailing blanks and line breaks
            ' still show, although the sizes were measured on the trimmed text.
            SetLabelText(GetMessageLabelInstance(), msg)

            ' Error and Stop share Hand's value, Warning shares Exclamation's and Information
            ' shares Asterisk's, so those names pick the same icons. Any other value leaves the
            ' new picture box without an image.
            Select Case icon
                Case MessageBoxIcon.None
                    SetPictureImage(iconPicture, Nothing)
                Case MessageBoxIcon.Hand
                    SetPictureImage(iconPicture, IconToBitmap(GetErrorIcon()))
                Case MessageBoxIcon.Question
                    SetPictureImage(iconPicture, IconToBitmap(GetQuestionIcon()))
                Case MessageBoxIcon.Exclamation
                    SetPictureImage(iconPicture, IconToBitmap(GetExclamationIcon()))
                Case MessageBoxIcon.Asterisk
                    SetPictureImage(iconPicture, IconToBitmap(GetAsteriskIcon()))
            End Select
            ' ToBitmap returns a new bitmap on each call; the handler frees it together with the
            ' picture box, which is disposed with the form.
            Dim iconImage As Image = DirectCast(iconPicture, PictureBox).Image
            If iconImage IsNot Nothing Then
                AddHandler DirectCast(iconPicture, PictureBox).Disposed, Sub(s, ev) iconImage.Dispose()
            End If

            ' The buttons are built only after the form is sized, because their positions come
            ' from formWidth and formHeight.
            LayoutButtons(buttons)

            ' Button1, Button2 and Button3 pick the first, second and third button of the layout.
            ' Where there are fewer buttons, a higher choice falls back to the last button (Cancel
            ' or No), and the single OK button takes every choice. Any other defButton value
            ' selects nothing.
            Select Case buttons
                Case MessageBoxButtons.OK
                    Select Case defButton
                        Case MessageBoxDefaultButton.Button1
                            SelectControl(GetOkButtonInstance())
                            FocusControl(GetOkButtonInstance())
                        Case MessageBoxDefaultButton.Button2
                            SelectControl(GetOkButtonInstance())
                            FocusControl(GetOkButtonInstance())
                        Case MessageBoxDefaultButton.Button3
                            SelectControl(GetOkButtonInstance())
                            FocusControl(GetOkButtonInstance())
                    End Select

                Case MessageBoxButtons.OKCancel
                    Select Case defButton
                        Case MessageBoxDefaultButton.Button1
                            SelectControl(GetOkButtonInstance())
                            FocusControl(GetOkButtonInstance())
                        Case MessageBoxDefaultButton.Button2
                            SelectControl(GetCancelButtonInstance())
                            FocusControl(GetCancelButtonInstance())
                        Case MessageBoxDefaultButton.Button3
                            SelectControl(GetCancelButtonInstance())
                            FocusControl(GetCancelButtonInstance())
                    End Select

                Case MessageBoxButtons.AbortRetryIgnore
                    Select Case defButton
                        Case MessageBoxDefaultButton.Button1
                            SelectControl(GetAbortButtonInstance())
                            FocusControl(GetAbortButtonInstance())
                        Case MessageBoxDefaultButton.Button2
                            SelectControl(GetRetryButtonInstance())
                            FocusControl(GetRetryButtonInstance())
                        Case MessageBoxDefaultButton.Button3
                            SelectControl(GetIgnoreButtonInstance())
                            FocusControl(GetIgnoreButtonInstance())
                    End Select

                Case MessageBoxButtons.YesNoCancel
                    Select Case defButton
                        Case MessageBoxDefaultButton.Button1
                            SelectControl(GetYesButtonInstance())
                            FocusControl(GetYesButtonInstance())
                        Case MessageBoxDefaultButton.Button2
                            SelectControl(GetNoButtonInstance())
                            FocusControl(GetNoButtonInstance())
                        Case MessageBoxDefaultButton.Button3
                            SelectControl(GetCancelButtonInstance())
                            FocusControl(GetCancelButtonInstance())
                    End Select

                Case MessageBoxButtons.YesNo
                    Select Case defButton
                        Case MessageBoxDefaultButton.Button1
                            SelectControl(GetYesButtonInstance())
                            FocusControl(GetYesButtonInstance())
                        Case MessageBoxDefaultButton.Button2
                            SelectControl(GetNoButtonInstance())
                            FocusControl(GetNoButtonInstance())
                        Case MessageBoxDefaultButton.Button3
                            SelectControl(GetNoButtonInstance())
                            FocusControl(GetNoButtonInstance())
                    End Select

                Case MessageBoxButtons.RetryCancel
                    Select Case defButton
                        Case MessageBoxDefaultButton.Button1
                            SelectControl(GetRetryButtonInstance())
                            FocusControl(GetRetryButtonInstance())
                        Case MessageBoxDefaultButton.Button2
                            SelectControl(GetCancelButtonInstance())
                            FocusControl(GetCancelButtonInstance())
                        Case MessageBoxDefaultButton.Button3
                            SelectControl(GetCancelButtonInstance())
                            FocusControl(GetCancelButtonInstance())
                    End Select
            End Select

            RefreshControl(GetDialogFormInstance())
            resultValue = DialogResult.None
            ' Blocks until the form closes; BtnClick ends it by disposing the form and setting
            ' WinMsg to Nothing, so the check below then skips.
            Dim closedResult As DialogResult = ShowFormDialog(GetDialogFormInstance())
            ' If the dialog closed some other way, the form is still held here and gets disposed.
            ' Disposing it also disposes its child controls, which frees the icon bitmap and the
            ' button fonts through their Disposed handlers.
            If GetDialogFormInstance() IsNot Nothing Then
                DisposeComponent(GetDialogFormInstance())
                SetDialogFormInstance(Nothing)
            End If
            If resultValue = DialogResult.None Then
                resultValue = closedResult
            End If

            ' resultValue is written in BtnClick and cleared before the dialog is shown; a dialog
            ' closed without a button returns the result of ShowFormDialog.
            Return resultValue
        End Function

        ''' <summary>
        ''' Repaints the whole form with a gradient from RGB 166,197,227 to 245,251,251 and a
        ''' 1-pixel border. The rectangle is one pixel smaller than the form because DrawRectangle
        ''' covers width + 1 pixels, which keeps the right and bottom border lines on the form. The
        ''' pen and brush are made for each paint and disposed at the end; the Graphics belongs to
        ''' the event and is left alone.
        ''' </summary>
        Private Shared Sub PaintMsgBoxBackground(ByVal sender As Object, ByVal e As PaintEventArgs) Handles WinMsg.Paint
            Dim g As Graphics = DirectCast(GetPaintGraphics(e), Graphics)
            Dim pPen As New Pen(ColorFromRgb(96, 155, 173), 1)
            Dim rec As New Rectangle(0, 0, GetControlWidth(GetDialogFormInstance()) - 1, GetControlHeight(GetDialogFormInstance()) - 1)
            Dim pBrush As New LinearGradientBrush(rec, ColorFromRgb(166, 197, 227), ColorFromRgb(245, 251, 251), LinearGradientMode.BackwardDiagonal)

            ClearGraphics(g, GetTransparentColor())
            SetCompositingMode(g, CompositingMode.SourceOver)
            SetCompositingQuality(g, CompositingQuality.HighQuality)
            SetInterpolationMode(g, InterpolationMode.HighQualityBicubic)
            SetPixelOffsetMode(g, PixelOffsetMode.HighSpeed)
            SetSmoothingMode(g, SmoothingMode.HighQuality)
            SetTextRenderingHint(g, TextRenderingHint.ClearTypeGridFit)
            FillRect(g, pBrush, rec)
            DrawRect(g, pPen, rec)

            DisposeBrush(pBrush)
            DisposePen(pPen)
        End Sub

        ''' <summary>
        ''' Records the grab point that MessageMouseMove measures against.
        ''' </summary>
        Private Shared Sub MessageMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LblHeader.MouseDown
            mouseDownLocation = GetMouseLocation(e)
        End Sub

        ''' <summary>
        ''' Moves the form by how far the pointer has moved from the grab point. Since the header
        ''' moves with the form, the pointer lands back on the grab point relative to the header, so
        ''' each event applies only the new motion. Example: a grab at (10,5) with the pointer at
        ''' (14,8) moves the form by (4,3).
        ''' </summary>
        Private Shared Sub MessageMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LblHeader.MouseMove
            Dim pressed As MouseButtons = GetMouseButtons()
            ' The name of the buttons currently held, from Control.MouseButtons, is compared with
            ' a resource string by a culture-sensitive, case-sensitive String.Compare; the form
            ' moves only when they are equal.
            Dim isLeftButton As Boolean = CompareStrings(pressed.ToString(), Resources2.ResourceStrings.ahak(7482)) = 0
            If isLeftButton Then
                Dim offset As Size = New Size(mouseDownLocation)
                offset.Width = GetMouseX(e) - mouseDownLocation.X
                offset.Height = GetMouseY(e) - mouseDownLocation.Y
                SetFormLocation(GetDialogFormInstance(), AddPoints(GetFormLocation(GetDialogFormInstance()), offset))
            End If
        End Sub

        ''' <summary>
        ''' Paints the same gradient and border on the header and then draws titleText in black at
        ''' (2, 4) with dialogFont. The label's own Text is empty, so the title seen is this
        ''' drawing, read afresh on each repaint.
        ''' </summary>
        Private Shared Sub PaintTitleBoxBar(ByVal sender As Object, ByVal e As PaintEventArgs) Handles LblHeader.Paint
            Dim g As Graphics = DirectCast(GetPaintGraphics(e), Graphics)
            Dim pPen As New Pen(ColorFromRgb(96, 155, 173), 1)
            Dim rec As New Rectangle(0, 0, GetControlWidth(GetHeaderLabelInstance()) - 1, GetControlHeight(GetHeaderLabelInstance()) - 1)
            Dim pBrush As New LinearGradientBrush(rec, ColorFromRgb(166, 197, 227), ColorFromRgb(245, 251, 251), LinearGradientMode.BackwardDiagonal)

            ClearGraphics(g, GetTransparentColor())
            SetCompositingMode(g, CompositingMode.SourceOver)
            SetCompositingQuality(g, CompositingQuality.HighQuality)
            SetInterpolationMode(g, InterpolationMode.HighQualityBicubic)
            SetPixelOffsetMode(g, PixelOffsetMode.HighSpeed)
            SetSmoothingMode(g, SmoothingMode.HighQuality)
            SetTextRenderingHint(g, TextRenderingHint.ClearTypeGridFit)
            FillRect(g, pBrush, rec)
            DrawRect(g, pPen, rec)

            Dim sBrush As New SolidBrush(GetBlackColor())
            Dim pPointF As New PointF(2, 4)

            Dim textGraphics As Graphics = DirectCast(GetPaintGraphics(e), Graphics)
            SetCompositingMode(textGraphics, CompositingMode.SourceOver)
            SetCompositingQuality(textGraphics, CompositingQuality.HighQuality)
            SetInterpolationMode(textGraphics, InterpolationMode.HighQualityBicubic)
            SetPixelOffsetMode(textGraphics, PixelOffsetMode.HighSpeed)
            SetSmoothingMode(textGraphics, SmoothingMode.HighQuality)
            SetTextRenderingHint(textGraphics, TextRenderingHint.ClearTypeGridFit)
            DrawText(textGraphics, ToStringValue(titleText), dialogFont, sBrush, pPointF)

            DisposeBrush(sBrush)
            DisposeBrush(pBrush)
            DisposePen(pPen)
        End Sub

        ''' <summary>
        ''' Shared by all seven buttons. Setting resultValue and then disposing the form ends the
        ''' ShowDialog call in MessageBoxDialogBox, which returns this result. Clearing WinMsg stops
        ''' that method from disposing the form a second time.
        ''' </summary>
        Private Shared Sub BtnClick(ByVal sender As Object, ByVal e As EventArgs) Handles CmdOk.Click, CmdYes.Click, CmdNo.Click, CmdCancel.Click, CmdAbort.Click, CmdRetry.Click, CmdIgnore.Click
            Dim Btn As Button = DirectCast(sender, Button)
            ' The clicked button itself gives its result, so buttons whose captions are the same
            ' text still answer apart.
            Select Case True
                Case Btn Is CmdRetry
                    resultValue = DialogResult.Retry
                Case Btn Is CmdIgnore
                    resultValue = DialogResult.Ignore
                Case Btn Is CmdOk
                    resultValue = DialogResult.OK
                Case Btn Is CmdAbort
                    resultValue = DialogResult.Abort
                Case Btn Is CmdCancel
                    resultValue = DialogResult.Cancel
                Case Btn Is CmdNo
                    resultValue = DialogResult.No
                Case Btn Is CmdYes
                    resultValue = DialogResult.Yes
            End Select

            DisposeComponent(GetDialogFormInstance())
            SetDialogFormInstance(Nothing)
        End Sub

        ''' <summary>
        ''' Hover and focus give a button the raised Standard look, and the leave handlers below
        ''' make it flat again. Mouse and focus set the same property, so the last event wins: a
        ''' focused button turns flat once the pointer leaves it.
        ''' </summary>
        Private Shared Sub DesignButtons(ByVal sender As Object, ByVal e As EventArgs) Handles CmdOk.MouseHover, CmdYes.MouseHover, CmdNo.MouseHover, CmdCancel.MouseHover, CmdAbort.MouseHover, CmdRetry.MouseHover, CmdIgnore.MouseHover
            Dim BtnObj As Button = DirectCast(sender, Button)
            SetFlatStyle(BtnObj, FlatStyle.Standard)
        End Sub

        Private Shared Sub DesignButtons2(ByVal sender As Object, ByVal e As EventArgs) Handles CmdOk.Enter, CmdYes.Enter, CmdNo.Enter, CmdCancel.Enter, CmdAbort.Enter, CmdRetry.Enter, CmdIgnore.Enter
            Dim BtnObj As Button = DirectCast(sender, Button)
            SetFlatStyle(BtnObj, FlatStyle.Standard)
        End Sub

        Private Shared Sub DesignButtons3(ByVal sender As Object, ByVal e As EventArgs) Handles CmdOk.MouseLeave, CmdYes.MouseLeave, CmdNo.MouseLeave, CmdCancel.MouseLeave, CmdAbort.MouseLeave, CmdRetry.MouseLeave, CmdIgnore.MouseLeave
            Dim BtnObj As Button = DirectCast(sender, Button)
            SetFlatStyle(BtnObj, FlatStyle.Flat)
        End Sub

        Private Shared Sub DesignButtons4(ByVal sender As Object, ByVal e As EventArgs) Handles CmdOk.Leave, CmdYes.Leave, CmdNo.Leave, CmdCancel.Leave, CmdAbort.Leave, CmdRetry.Leave, CmdIgnore.Leave
            Dim BtnObj As Button = DirectCast(sender, Button)
            SetFlatStyle(BtnObj, FlatStyle.Flat)
        End Sub
#End Region

#Region "Helpers"
        ''' <summary>
        ''' Called by the shared constructor and again by every new instance, so
        ''' Host.StartupHelper.ahcu runs once per dialog as well.
        ''' </summary>
        Friend Shared Sub InitializeLibrary()
            Host.StartupHelper.ahcu()
        End Sub

        ''' <summary>
        ''' The working area of the primary display, which leaves out taskbars and docked bars.
        ''' </summary>
        Friend Shared Function GetWorkingArea() As Rectangle
            Return SystemInformation.WorkingArea
        End Function

        ''' <summary>
        ''' The only place WinMsg is assigned; because the field is WithEvents, each assignment also
        ''' moves the Paint handler to the new form.
        ''' </summary>
        Friend Shared Sub SetDialogFormInstance(ByVal value As Object)
            WinMsg = DirectCast(value, Form)
        End Sub

        Friend Shared Function GetDialogFormInstance() As Object
            Return WinMsg
        End Function

        ''' <summary>
        ''' The value is cast with DirectCast, so it must be a String or Nothing.
        ''' </summary>
        Friend Shared Sub SetFormText(ByVal target As Object, ByVal value As Object)
            DirectCast(target, Form).Text = DirectCast(value, String)
        End Sub

        Friend Shared Sub SetFormSize(ByVal target As Object, ByVal value As Size)
            DirectCast(target, Form).Size = value
        End Sub

        Friend Shared Sub SetStartPosition(ByVal target As Object, ByVal value As FormStartPosition)
            DirectCast(target, Form).StartPosition = value
        End Sub

        Friend Shared Sub SetFormBorderStyle(ByVal target As Object, ByVal value As FormBorderStyle)
            DirectCast(target, Form).FormBorderStyle = value
        End Sub

        Friend Shared Sub SetShowInTaskbar(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, Form).ShowInTaskbar = value
        End Sub

        Friend Shared Sub SetShowIcon(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, Form).ShowIcon = value
        End Sub

        Friend Shared Sub SetControlBox(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, Form).ControlBox = value
        End Sub

        Friend Shared Sub SetOpacity(ByVal target As Object, ByVal value As Double)
            DirectCast(target, Form).Opacity = value
        End Sub

        Friend Shared Sub SetControlFont(ByVal target As Object, ByVal value As Object)
            DirectCast(target, Control).Font = DirectCast(value, Font)
        End Sub

        Friend Shared Sub RefreshControl(ByVal target As Object)
            DirectCast(target, Control).Refresh()
        End Sub

        ''' <summary>
        ''' Storing the label in the WithEvents field connects its Paint, MouseDown and MouseMove
        ''' handlers.
        ''' </summary>
        Friend Shared Sub SetHeaderLabelInstance(ByVal value As Object)
            LblHeader = DirectCast(value, Label)
        End Sub

        Friend Shared Function GetHeaderLabelInstance() As Object
            Return LblHeader
        End Function

        ''' <summary>
        ''' As with the form text, the value must be a String or Nothing.
        ''' </summary>
        Friend Shared Sub SetLabelText(ByVal target As Object, ByVal value As Object)
            DirectCast(target, Label).Text = DirectCast(value, String)
        End Sub

        Friend Shared Sub SetLabelAutoSize(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, Label).AutoSize = value
        End Sub

        Friend Shared Sub SetDock(ByVal target As Object, ByVal value As DockStyle)
            DirectCast(target, Control).Dock = value
        End Sub

        Friend Shared Function GetTransparentColor() As Color
            Return Color.Transparent
        End Function

        Friend Shared Sub SetBackColor(ByVal target As Object, ByVal value As Color)
            DirectCast(target, Control).BackColor = value
        End Sub

        Friend Shared Sub SetLabelTextAlign(ByVal target As Object, ByVal value As ContentAlignment)
            DirectCast(target, Label).TextAlign = value
        End Sub

        Friend Shared Sub SetHeight(ByVal target As Object, ByVal value As Integer)
            DirectCast(target, Control).Height = value
        End Sub

        Friend Shared Sub SendToBack2(ByVal target As Object)
            DirectCast(target, Control).SendToBack()
        End Sub

        Friend Shared Sub SetVisible(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, Control).Visible = value
        End Sub

        Friend Shared Sub SetSize(ByVal target As Object, ByVal value As Size)
            DirectCast(target, Control).Size = value
        End Sub

        Friend Shared Sub SetLocation(ByVal target As Object, ByVal value As Point)
            DirectCast(target, Control).Location = value
        End Sub

        Friend Shared Sub SetPictureBorderStyle(ByVal target As Object, ByVal value As BorderStyle)
            DirectCast(target, PictureBox).BorderStyle = value
        End Sub

        ''' <summary>
        ''' Holds the message label that MessageBoxDialogBox fills with the untrimmed text.
        ''' </summary>
        Friend Shared Sub SetMessageLabelInstance(ByVal value As Object)
            WinMessage = DirectCast(value, Label)
        End Sub

        Friend Shared Function GetMessageLabelInstance() As Object
            Return WinMessage
        End Function

        Friend Shared Function GetControls(ByVal target As Object) As Object
            Return DirectCast(target, Control).Controls
        End Function

        ''' <summary>
        ''' The first argument is a control collection from GetControls, not a control.
        ''' </summary>
        Friend Shared Sub AddControl(ByVal target As Object, ByVal value As Object)
            DirectCast(target, Control.ControlCollection).Add(DirectCast(value, Control))
        End Sub

        Friend Shared Sub BringToFront2(ByVal target As Object)
            DirectCast(target, Control).BringToFront()
        End Sub

        Friend Shared Sub SetButtonText(ByVal target As Object, ByVal value As Object)
            DirectCast(target, ButtonBase).Text = DirectCast(value, String)
        End Sub

        Friend Shared Sub SetButtonBackColor(ByVal target As Object, ByVal value As Color)
            DirectCast(target, ButtonBase).BackColor = value
        End Sub

        Friend Shared Function GetFlatAppearance(ByVal target As Object) As Object
            Return DirectCast(target, ButtonBase).FlatAppearance
        End Function

        Friend Shared Sub SetBorderSize(ByVal target As Object, ByVal value As Integer)
            DirectCast(target, FlatButtonAppearance).BorderSize = value
        End Sub

        Friend Shared Sub SetAnchor(ByVal target As Object, ByVal value As AnchorStyles)
            DirectCast(target, Control).Anchor = value
        End Sub

        Friend Shared Sub SetButtonTextAlign(ByVal target As Object, ByVal value As ContentAlignment)
            DirectCast(target, ButtonBase).TextAlign = value
        End Sub

        Friend Shared Sub SetFlatStyle(ByVal target As Object, ByVal value As FlatStyle)
            DirectCast(target, ButtonBase).FlatStyle = value
        End Sub

        Friend Shared Function CreateGraphics2(ByVal target As Object) As Object
            Return DirectCast(target, Control).CreateGraphics()
        End Function

        Friend Shared Function MeasureString2(ByVal target As Object, ByVal value As Object, ByVal textFont As Object, ByVal width As Integer) As SizeF
            Return DirectCast(target, Graphics).MeasureString(DirectCast(value, String), DirectCast(textFont, Font), width)
        End Function

        Friend Shared Sub DisposeGraphics(ByVal target As Object)
            DirectCast(target, Graphics).Dispose()
        End Sub

        ''' <summary>
        ''' Convert.ToInt16 rounds to the nearest whole number, with ties to even, and throws
        ''' OverflowException outside -32768 to 32767. A measured width above 32667 therefore fails
        ''' once its 100 of padding is added.
        ''' </summary>
        Friend Shared Function ToShort(ByVal value As Single) As Short
            Return Convert.ToInt16(value)
        End Function

        ''' <summary>
        ''' Each Configure method stores a button in its WithEvents field, which wires that button's
        ''' handlers and makes BtnClick recognize it.
        ''' </summary>
        Friend Shared Sub ConfigureAbortButton(ByVal value As Object)
            CmdAbort = DirectCast(value, Button)
        End Sub

        Friend Shared Function GetAbortButtonInstance() As Object
            Return CmdAbort
        End Function

        Friend Shared Sub ApplyButtonLayout(ByVal target As Object, ByVal caption As Object, ByVal buttonSize As Size, ByVal location As Point)
            LayoutButton(target, caption, buttonSize, location)
        End Sub

        Friend Shared Sub ConfigureRetryButton(ByVal value As Object)
            CmdRetry = DirectCast(value, Button)
        End Sub

        Friend Shared Function GetRetryButtonInstance() As Object
            Return CmdRetry
        End Function

        Friend Shared Sub ConfigureIgnoreButton(ByVal value As Object)
            CmdIgnore = DirectCast(value, Button)
        End Sub

        Friend Shared Function GetIgnoreButtonInstance() As Object
            Return CmdIgnore
        End Function

        Friend Shared Sub ConfigureOkButton(ByVal value As Object)
            CmdOk = DirectCast(value, Button)
        End Sub

        Friend Shared Function GetOkButtonInstance() As Object
            Return CmdOk
        End Function

        Friend Shared Sub ConfigureCancelButton(ByVal value As Object)
            CmdCancel = DirectCast(value, Button)
        End Sub

        Friend Shared Function GetCancelButtonInstance() As Object
            Return CmdCancel
        End Function

        Friend Shared Sub ConfigureYesButton(ByVal value As Object)
            CmdYes = DirectCast(value, Button)
        End Sub

        Friend Shared Function GetYesButtonInstance() As Object
            Return CmdYes
        End Function

        Friend Shared Sub ConfigureNoButton(ByVal value As Object)
            CmdNo = DirectCast(value, Button)
        End Sub

        Friend Shared Function GetNoButtonInstance() As Object
            Return CmdNo
        End Function

        ''' <summary>
        ''' Casts to String before trimming, so a non-String throws InvalidCastException and Nothing
        ''' throws NullReferenceException.
        ''' </summary>
        Friend Shared Function TrimString(ByVal value As Object) As Object
            Return DirectCast(value, String).Trim()
        End Function

        ''' <summary>
        ''' Used for both the title and the message text; it forwards to FindMaxTotalSize, which
        ''' pads only the width.
        ''' </summary>
        Friend Shared Function MeasureButtonSize(ByVal value As Object, ByVal width As Integer, ByVal textFont As Object) As Size
            Return FindMaxTotalSize(value, width, textFont)
        End Function

        Friend Shared Function GetStringLength(ByVal value As Object) As Integer
            Return DirectCast(value, String).Length
        End Function

        Friend Shared Function Max(ByVal value1 As Integer, ByVal value2 As Integer) As Integer
            Return Math.Max(value1, value2)
        End Function

        ''' <summary>
        ''' These Apply wrappers each run one Load step; MessageBoxDialogBox calls them in the order
        ''' the steps depend on.
        ''' </summary>
        Friend Shared Sub ApplyFormConfig()
            LoadEntireDesignMsgBox()
        End Sub

        Friend Shared Sub ApplyHeaderConfig()
            LoadEntireDesignHeaderLabel()
        End Sub

        Friend Shared Sub ApplyIconConfig()
            LoadEntirePicture()
        End Sub

        Friend Shared Sub ApplyMessageConfig()
            LoadEntireDesignErrMsg()
        End Sub

        Friend Shared Sub ApplyLabelLayout()
            LoadEntireControls()
        End Sub

        Friend Shared Function GetAsteriskIcon() As Object
            Return SystemIcons.Asterisk
        End Function

        ''' <summary>
        ''' Returns a new Bitmap that the caller owns and must dispose.
        ''' </summary>
        Friend Shared Function IconToBitmap(ByVal value As Object) As Object
            Return DirectCast(value, Icon).ToBitmap()
        End Function

        Friend Shared Sub SetPictureImage(ByVal target As Object, ByVal value As Object)
            DirectCast(target, PictureBox).Image = DirectCast(value, Image)
        End Sub

        Friend Shared Function GetErrorIcon() As Object
            Return SystemIcons.Error
        End Function

        Friend Shared Function GetExclamationIcon() As Object
            Return SystemIcons.Exclamation
        End Function

        Friend Shared Function GetQuestionIcon() As Object
            Return SystemIcons.Question
        End Function

        Friend Shared Sub LayoutButtons(ByVal value As MessageBoxButtons)
            SetLoadEntireButton(value)
        End Sub

        Friend Shared Sub SelectControl(ByVal target As Object)
            DirectCast(target, Control).Select()
        End Sub

        ''' <summary>
        ''' Returns whether focus was taken; MessageBoxDialogBox ignores that value.
        ''' </summary>
        Friend Shared Function FocusControl(ByVal target As Object) As Boolean
            Return DirectCast(target, Control).Focus()
        End Function

        ''' <summary>
        ''' Shows the form modally without an explicit owner and blocks until it closes.
        ''' </summary>
        Friend Shared Function ShowFormDialog(ByVal target As Object) As DialogResult
            Return DirectCast(target, Form).ShowDialog()
        End Function

        Friend Shared Function ShowMessageDialog(ByVal message As Object, ByVal title As Object, ByVal icon As MessageBoxIcon, ByVal buttons As MessageBoxButtons, ByVal defaultButton As MessageBoxDefaultButton) As DialogResult
            Return MessageBoxDialogBox(message, title, icon, buttons, defaultButton)
        End Function

        Friend Shared Function GetPaintGraphics(ByVal value As Object) As Object
            Return DirectCast(value, PaintEventArgs).Graphics
        End Function

        ''' <summary>
        ''' Builds an opaque color; Color.FromArgb throws ArgumentException for any part outside 0
        ''' to 255.
        ''' </summary>
        Friend Shared Function ColorFromRgb(ByVal red As Integer, ByVal green As Integer, ByVal blue As Integer) As Color
            Return Color.FromArgb(red, green, blue)
        End Function

        Friend Shared Function GetControlWidth(ByVal target As Object) As Integer
            Return DirectCast(target, Control).Width
        End Function

        Friend Shared Function GetControlHeight(ByVal target As Object) As Integer
            Return DirectCast(target, Control).Height
        End Function

        Friend Shared Sub ClearGraphics(ByVal target As Object, ByVal value As Color)
            DirectCast(target, Graphics).Clear(value)
        End Sub

        Friend Shared Sub SetCompositingMode(ByVal target As Object, ByVal value As CompositingMode)
            DirectCast(target, Graphics).CompositingMode = value
        End Sub

        Friend Shared Sub SetCompositingQuality(ByVal target As Object, ByVal value As CompositingQuality)
            DirectCast(target, Graphics).CompositingQuality = value
        End Sub

        Friend Shared Sub SetInterpolationMode(ByVal target As Object, ByVal value As InterpolationMode)
            DirectCast(target, Graphics).InterpolationMode = value
        End Sub

        Friend Shared Sub SetPixelOffsetMode(ByVal target As Object, ByVal value As PixelOffsetMode)
            DirectCast(target, Graphics).PixelOffsetMode = value
        End Sub

        Friend Shared Sub SetSmoothingMode(ByVal target As Object, ByVal value As SmoothingMode)
            DirectCast(target, Graphics).SmoothingMode = value
        End Sub

        Friend Shared Sub SetTextRenderingHint(ByVal target As Object, ByVal value As TextRenderingHint)
            DirectCast(target, Graphics).TextRenderingHint = value
        End Sub

        Friend Shared Sub FillRect(ByVal target As Object, ByVal brush As Object, ByVal rect As Rectangle)
            DirectCast(target, Graphics).FillRectangle(DirectCast(brush, Brush), rect)
        End Sub

        Friend Shared Sub DrawRect(ByVal target As Object, ByVal drawPen As Object, ByVal rect As Rectangle)
            DirectCast(target, Graphics).DrawRectangle(DirectCast(drawPen, Pen), rect)
        End Sub

        Friend Shared Sub DisposeBrush(ByVal target As Object)
            DirectCast(target, Brush).Dispose()
        End Sub

        Friend Shared Sub DisposePen(ByVal target As Object)
            DirectCast(target, Pen).Dispose()
        End Sub

        Friend Shared Function GetMouseLocation(ByVal value As Object) As Point
            Return DirectCast(value, MouseEventArgs).Location
        End Function

        Friend Shared Function GetMouseButtons() As MouseButtons
            Return Control.MouseButtons
        End Function

        ''' <summary>
        ''' String.Compare here is culture-sensitive and case-sensitive, and returns 0 only when the
        ''' two strings compare equal.
        ''' </summary>
        Friend Shared Function CompareStrings(ByVal value1 As Object, ByVal value2 As Object) As Integer
            Return String.Compare(DirectCast(value1, String), DirectCast(value2, String))
        End Function

        Friend Shared Function GetMouseX(ByVal value As Object) As Integer
            Return DirectCast(value, MouseEventArgs).X
        End Function

        Friend Shared Function GetMouseY(ByVal value As Object) As Integer
            Return DirectCast(value, MouseEventArgs).Y
        End Function

        Friend Shared Function GetFormLocation(ByVal target As Object) As Point
            Return DirectCast(target, Form).Location
        End Function

        ''' <summary>
        ''' Shifts the point by the size, which is how each drag step moves the form.
        ''' </summary>
        Friend Shared Function AddPoints(ByVal pt As Point, ByVal offset As Size) As Point
            Return Point.Add(pt, offset)
        End Function

        Friend Shared Sub SetFormLocation(ByVal target As Object, ByVal value As Point)
            DirectCast(target, Form).Location = value
        End Sub

        Friend Shared Function GetBlackColor() As Color
            Return Color.Black
        End Function

        ''' <summary>
        ''' The cast returns the same string; Nothing would throw here, so titleText must not be
        ''' Nothing while the header paints.
        ''' </summary>
        Friend Shared Function ToStringValue(ByVal value As Object) As Object
            Return DirectCast(value, String).ToString()
        End Function

        Friend Shared Sub DrawText(ByVal target As Object, ByVal value As Object, ByVal textFont As Object, ByVal brush As Object, ByVal location As PointF)
            DirectCast(target, Graphics).DrawString(DirectCast(value, String), DirectCast(textFont, Font), DirectCast(brush, Brush), location)
        End Sub

        Friend Shared Function GetButtonText(ByVal target As Object) As Object
            Return DirectCast(target, ButtonBase).Text
        End Function

        ''' <summary>
        ''' Disposing a form also disposes its child controls and raises their Disposed events,
        ''' which frees the button fonts and the icon bitmap.
        ''' </summary>
        Friend Shared Sub DisposeComponent(ByVal target As Object)
            DirectCast(target, System.ComponentModel.Component).Dispose()
        End Sub
#End Region

    End Class
End Namespace
