' Extends TextBox with three optional features: a grey prompt shown while the box is empty and
' unfocused, per-keystroke filtering chosen by DataType, and a five-item context menu whose items
' send keystrokes. The prompt logic runs through three event handlers. Handle creation puts the
' prompt in, focus gain clears it, and focus loss restores it or records that the user typed
' something. The entered and focused flags they share also let DisplayedText report an empty
' string instead of the prompt. The menu items are built in the constructor but are attached only
' when CustomMenuEnabled is switched on.
Namespace App.Controls3
''' <summary>
''' 增加“文本数据类型”属性的 TextBox 派生控件
''' </summary>
Friend Class CustomTextBox : Inherits TextBox
    ''' <summary>
    ''' AnyText has no branch in the KeyPress handler, so in that mode every key reaches the box
    ''' unfiltered.
    ''' </summary>
    Enum TextDataType
        AnyText = 1 '任意文本.
        Key = 2
        Num = 3
        IPAddress = 4 'IP 地址.
    End Enum


    ''' <summary>
    ''' Master switch for the prompt; while it is False, the handle-creation, focus-gain and
    ''' focus-loss handlers leave Text and ForeColor alone.
    ''' </summary>
    Private 显示提示文本 As Boolean = False
    Private 提示文本 As String = ""
    ''' <summary>
    ''' Gates the prompt handling in both focus handlers; it starts True, and the shown code only
    ''' ever sets it True.
    ''' </summary>
    Private 允许显示提示 As Boolean = True
    ''' <summary>
    ''' True when the box held user text at the last focus loss or handle creation, so a typed value
    ''' that happens to equal the prompt is kept rather than cleared on focus.
    ''' </summary>
    Private 已输入文本 As Boolean = False
    Private 文本数据类型 As TextDataType = TextDataType.AnyText
    ''' <summary>
    ''' Created once; its item list is cleared and refilled each time the custom menu is switched
    ''' on.
    ''' </summary>
    Private 文本框右键菜单 As ContextMenuStrip = New ContextMenuStrip
    Private 显示自定义的右键菜单 As Boolean = False

    Private 剪切 As ToolStripMenuItem
    Private 复制 As ToolStripMenuItem
    Private 粘贴 As ToolStripMenuItem
    Private 全选 As ToolStripMenuItem
    Private 第五项 As ToolStripMenuItem

    ''' <summary>
    ''' Kept by the focus handlers even when the prompt is off, and read by DisplayedText.
    ''' </summary>
    Private 已获得焦点 As Boolean = False


    '========================================
    '显示自定义的右键菜单
    <System.ComponentModel.Category("MyCustomize"),
    System.ComponentModel.DefaultValue(False),
    System.ComponentModel.Description("是否显示自定义的右键菜单.")>
    Public Property CustomMenuEnabled() As Boolean
        Get
            Return 显示自定义的右键菜单
        End Get
        Set(ByVal value As Boolean)
            ' Acting only on a real change keeps AddHandler from running twice for the same items,
            ' which would make every menu click fire its action twice.
            If 显示自定义的右键菜单 <> value Then
                显示自定义的右键菜单 = value
                UpdateTextBoxRightClick(显示自定义的右键菜单)
            End If
        End Set
    End Property

    '===========设置水印=============
    <System.ComponentModel.Category("MyCustomize"),
            System.ComponentModel.DefaultValue(""),
            System.ComponentModel.Description("提示文本.")> _
    Public Property PromptText As String
        Get
            Return Me.提示文本
        End Get
        Set(ByVal value As String)
            ' Only stores the value; the visible text changes at the next handle creation or focus
            ' loss.
            Me.提示文本 = value
        End Set
    End Property

    <System.ComponentModel.Category("MyCustomize"),
        System.ComponentModel.DefaultValue(False),
        System.ComponentModel.Description("提示文本开关.")>
    Public Property ShowPrompt() As Boolean
        Get
            Return Me.显示提示文本
        End Get
        Set(ByVal value As Boolean)
            ' Turning this on does not insert the prompt immediately; that waits for handle
            ' creation or the next focus loss.
            Me.显示提示文本 = value
        End Set
    End Property


    '==========这里设置文本数据类型==================
    <ComponentModel.Browsable(True), _
    System.ComponentModel.Category("MyCustomize"),
    System.ComponentModel.DefaultValue(TextDataType.AnyText),
    System.ComponentModel.Description("文本数据类型.")>
    Public Property DataType() As TextDataType
        Get
            Return Me.文本数据类型
        End Get
        Set(ByVal value As TextDataType)
            ' Applies from the next key press on; text already in the box is not checked again.
            Me.文本数据类型 = value
        End Set
    End Property

    '不含水印的文本.
    Public ReadOnly Property DisplayedText() As String
        Get
            ' While the prompt is on, nothing has been entered and the box is unfocused, Text holds
            ' the prompt, so an empty string is reported instead. The entered flag changes only on
            ' focus loss or handle creation, so while focused the raw Text is returned.
            If Me.显示提示文本 And Not Me.已输入文本 And Not Me.已获得焦点 Then
                Return ""
            End If
            Return Me.Text
        End Get
    End Property

    '这三个过程可以放在另一个继承自 TextBox 的基类中.
    '设置水印环境 
    Private Sub SetWaterMarkEnvironments(sender As Object, e As EventArgs) Handles Me.HandleCreated
        If Me.显示提示文本 Then
            ' The prompt goes in when one is set and the box is either empty or still holds the
            ' untouched prompt. Example: prompt "IP" with empty Text gives silver "IP"; Text "10"
            ' takes the Else branch, marks text as entered and stays black.
            If Len(Me.提示文本) > 0 And (Len(Me.Text) = 0 Or (Not Me.已输入文本 And Me.Text = Me.提示文本)) Then
                Me.Text = Me.提示文本
                Me.ForeColor = Color.Silver
                Me.允许显示提示 = True
            Else
                Me.已输入文本 = Len(Me.Text) > 0
                Me.Text = Me.Text
                Me.ForeColor = Color.Black
            End If
        End If
    End Sub

    '清除水印文本 
    Private Sub TextBoxGotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        ' Set before the prompt check so DisplayedText sees focus even when the prompt feature is
        ' off.
        Me.已获得焦点 = True
        If Me.显示提示文本 Then
            If Me.允许显示提示 Then
                ' The entered flag is set only on focus loss or handle creation, so while it is
                ' False and the box shows the prompt, the prompt is cleared here.
                If Not Me.已输入文本 AndAlso Me.Text = Me.提示文本 Then
                    Me.Text = ""
                    Me.ForeColor = Color.Black
                End If
            End If
        End If
    End Sub

    '添加水印文本 
    Private Sub TextBoxLeave(sender As Object, e As EventArgs) Handles Me.LostFocus
        Me.已获得焦点 = False
        If Me.显示提示文本 Then
            If Me.允许显示提示 Then
                ' Leaving with text marks it as entered, so the next focus gain keeps it; leaving
                ' empty puts the prompt back in silver and clears the flag.
                If Len(Me.Text) > 0 Then
                    Me.已输入文本 = True
                Else
                    Me.已输入文本 = False
                    Me.Text = Me.提示文本
                    Me.ForeColor = Color.Silver
                End If
            End If
        End If
    End Sub


    '利用 KeyPress 事件判断数据类型 
    Private Sub TextBoxKeyPress(ByVal sender As Object, _
        ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        ' Setting e.Handled to True drops the typed character; leaving it False lets the base
        ' TextBox insert it.
        Select Case Me.DataType
            Case TextDataType.IPAddress

                ' The candidate is the current text with the key typed over the selection at the caret.
                Dim 新文本 As String = Me.Text.Remove(Me.SelectionStart, Me.SelectionLength).Insert(Me.SelectionStart, e.KeyChar.ToString())

                ' For an invalid candidate, every printable character is refused. Control
                ' characters such as Backspace fall into none of the tested categories, so they
                ' still get through and the user can delete.
                If Not WithIPAddressAuthentication(新文本) Then
                    If Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) _
                        Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) _
                        Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) _
                        Or Char.IsWhiteSpace(e.KeyChar) Or Char.IsLetter(e.KeyChar) Then
                        e.Handled = True
                    End If
                ElseIf Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Or _
                    e.KeyChar = Resources2.ResourceStrings.ahak(39600) Then
                    ' The ahak(39600) key is accepted only once the box already holds some text.
                    If e.KeyChar = Resources2.ResourceStrings.ahak(39600) Then
                        If Me.Text.Length > 0 Then
                            e.Handled = False
                        Else
                            e.Handled = True
                        End If
                    ElseIf Me.Text = Resources2.ResourceStrings.ahak(7520) And _
                        e.KeyChar = Resources2.ResourceStrings.ahak(7520) Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If
                ElseIf Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) _
                    Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) _
                    Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) _
                    Or Char.IsWhiteSpace(e.KeyChar) Or Char.IsLetter(e.KeyChar) Then
                    e.Handled = True
                End If

            Case TextDataType.Key

                ' Digits, Backspace and the ahak(13466) character enter this branch; other
                ' printable keys are refused below, and control keys pass.
                If Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Or _
                    e.KeyChar = Resources2.ResourceStrings.ahak(13466) Then
                    ' The ahak(13466) character is accepted only while the box is empty.
                    If e.KeyChar = Resources2.ResourceStrings.ahak(13466) And Me.Text.Length > 0 Then
                        e.Handled = True
                    ElseIf e.KeyChar = Resources2.ResourceStrings.ahak(39600) And _
                        InStr(Me.Text, Resources2.ResourceStrings.ahak(39600)) > 0 Then
                        e.Handled = True
                    ElseIf e.KeyChar = Resources2.ResourceStrings.ahak(39600) Then
                        If Me.Text.Length > 0 Then
                            e.Handled = False
                        Else
                            e.Handled = True
                        End If
                    ElseIf (Me.Text = Resources2.ResourceStrings.ahak(7520) Or _
                        Me.Text = Resources2.ResourceStrings.ahak(39606)) And _
                        e.KeyChar = Resources2.ResourceStrings.ahak(7520) Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If
                ElseIf Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) _
                    Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) _
                    Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) _
                    Or Char.IsWhiteSpace(e.KeyChar) Or Char.IsLetter(e.KeyChar) Then
                    e.Handled = True
                End If

            Case TextDataType.Num

                ' Same rules as the Key mode, but ahak(39600) is also admitted here: at most one,
                ' and not into an empty box.
                If Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Or _
                    e.KeyChar = Resources2.ResourceStrings.ahak(39600) Or _
                    e.KeyChar = Resources2.ResourceStrings.ahak(13466) Then
                    If e.KeyChar = Resources2.ResourceStrings.ahak(13466) And Me.Text.Length > 0 Then
                        e.Handled = True
                    ElseIf e.KeyChar = Resources2.ResourceStrings.ahak(39600) And _
                        InStr(Me.Text, Resources2.ResourceStrings.ahak(39600)) > 0 Then
                        e.Handled = True
                    ElseIf e.KeyChar = Resources2.ResourceStrings.ahak(39600) Then
                        If Me.Text.Length > 0 Then
                            e.Handled = False
                        Else
                            e.Handled = True
                        End If
                    ElseIf (Me.Text = Resources2.ResourceStrings.ahak(7520) Or _
                        Me.Text = Resources2.ResourceStrings.ahak(39606)) And _
                        e.KeyChar = Resources2.ResourceStrings.ahak(7520) Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If
                ElseIf Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) _
                    Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) _
                    Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) _
                    Or Char.IsWhiteSpace(e.KeyChar) Or Char.IsLetter(e.KeyChar) Then
                    e.Handled = True
                End If

        End Select
    End Sub

    '对IP地址的数字类型进行验证.这个验证过程可以放在一个单独的模块中.
    Private Function WithIPAddressAuthentication(pStrIP As String) As Boolean
        Dim mArrayData() As String
        Dim mIntCurrentIndex As Integer
        Dim mIntLastIndex As Integer

        If pStrIP = "" Then
            Return True
        End If
        mArrayData = pStrIP.Split("."c)
        ' More than four parts means more than three dots.
        If mArrayData.Length > 4 Then
            Return False
        End If
        mIntLastIndex = mArrayData.Length - 1
        For mIntCurrentIndex = 0 To mIntLastIndex
            ' Val reads the leading digits of a part, so any part worth more than 255 fails at
            ' once.
            If mArrayData(mIntCurrentIndex) = "" Or _
                Val(mArrayData(mIntCurrentIndex)) > 255 Then
                If Val(mArrayData(mIntCurrentIndex)) > 255 Then
                    Return False
                End If
                ' An empty part passes only when the part before it is non-empty; an empty first
                ' part, meaning a leading dot, always fails.
                If mIntCurrentIndex > 0 Then
                    If mArrayData(mIntCurrentIndex - 1) = "" Then
                        Return False
                    End If
                Else
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' With True, the item list is rebuilt, one Click handler is attached per item, and the strip
    ''' becomes the control's menu. With False, the handlers come off and the menu is detached,
    ''' while the items stay in the strip. The setter's change check keeps the handlers from being
    ''' added twice.
    ''' </summary>
    Private Sub UpdateTextBoxRightClick(pBoolValue As Boolean)
        If pBoolValue Then
            Me.文本框右键菜单.Items.Clear()
            AddHandler 剪切.Click, AddressOf CutMenuClick
            Me.文本框右键菜单.Items.Add(Me.剪切)
            AddHandler 复制.Click, AddressOf CopyMenuClick
            Me.文本框右键菜单.Items.Add(Me.复制)
            AddHandler 粘贴.Click, AddressOf PasteMenuClick
            Me.文本框右键菜单.Items.Add(Me.粘贴)
            AddHandler 全选.Click, AddressOf SelectAllMenuClick
            Me.文本框右键菜单.Items.Add(Me.全选)
            AddHandler 第五项.Click, AddressOf FifthMenuClick
            Me.文本框右键菜单.Items.Add(Me.第五项)
            Me.ContextMenuStrip = Me.文本框右键菜单
        Else
            RemoveHandler 剪切.Click, AddressOf CutMenuClick
            RemoveHandler 复制.Click, AddressOf CopyMenuClick
            RemoveHandler 粘贴.Click, AddressOf PasteMenuClick
            RemoveHandler 全选.Click, AddressOf SelectAllMenuClick
            RemoveHandler 第五项.Click, AddressOf FifthMenuClick
            Me.ContextMenuStrip = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Only creates and labels the five items, taking each Name and Text from ResourceStrings.ahak;
    ''' nothing is shown until CustomMenuEnabled is set True.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        '
        '剪切
        '
        Me.剪切 = New ToolStripMenuItem
        Me.剪切.Name = Resources2.ResourceStrings.ahak(39348)
        Me.剪切.Text = Resources2.ResourceStrings.ahak(39390)
        '
        '复制
        '
        Me.复制 = New ToolStripMenuItem
        Me.复制.Name = Resources2.ResourceStrings.ahak(39398)
        Me.复制.Text = Resources2.ResourceStrings.ahak(39440)
        '
        '粘贴
        '
        Me.粘贴 = New ToolStripMenuItem
        Me.粘贴.Name = Resources2.ResourceStrings.ahak(39448)
        Me.粘贴.Text = Resources2.ResourceStrings.ahak(39490)
        '
        '全选
        '
        Me.全选 = New ToolStripMenuItem
        Me.全选.Name = Resources2.ResourceStrings.ahak(39498)
        Me.全选.Text = Resources2.ResourceStrings.ahak(39540)
        '
        '第五项
        '
        Me.第五项 = New ToolStripMenuItem
        Me.第五项.Name = Resources2.ResourceStrings.ahak(34360)
        Me.第五项.Text = Resources2.ResourceStrings.ahak(32982)
    End Sub

    Private Sub CutMenuClick(ByVal sender As Object, e As EventArgs)
        ' SendKeys.Send delivers the key sequence to the active application, which hands it to the
        ' focused control, normally this box once the menu closes; the sequence itself comes from
        ' ahak.
        System.Windows.Forms.SendKeys.Send(Resources2.ResourceStrings.ahak(39548))
    End Sub

    Private Sub CopyMenuClick(ByVal sender As Object, e As EventArgs)
        System.Windows.Forms.SendKeys.Send(Resources2.ResourceStrings.ahak(39556))
    End Sub

    Private Sub PasteMenuClick(ByVal sender As Object, e As EventArgs)
        System.Windows.Forms.SendKeys.Send(Resources2.ResourceStrings.ahak(39564))
    End Sub

    Private Sub SelectAllMenuClick(ByVal sender As Object, e As EventArgs)
        System.Windows.Forms.SendKeys.Send(Resources2.ResourceStrings.ahak(39572))
    End Sub

    Private Sub FifthMenuClick(ByVal sender As Object, e As EventArgs)
        ' The fifth item works like the other four; its effect depends entirely on the key
        ' sequence returned by ahak(39580).
        System.Windows.Forms.SendKeys.Send(Resources2.ResourceStrings.ahak(39580))
    End Sub

End Class
End Namespace
