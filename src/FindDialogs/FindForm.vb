Namespace FindDialogs
''' <summary>
''' 关于RichTextBox控件的查找窗口
''' </summary>
Friend Class FindForm

    ''' <summary>
    ''' Updated only when Find succeeds; after Abort it still holds the constructor value.
    ''' </summary>
    Private _searchText As String

    Private _findOptions As RichTextBoxFinds

    ''' <summary>
    ''' 查找内容
    ''' </summary>
    Public Function GetSearchText() As String
        Return _searchText
    End Function

    Public Sub SetSearchText(ByVal value As String)
        _searchText = value
    End Sub

    ''' <summary>
    ''' 查找选项
    ''' </summary>
    Public Function GetFindOptions() As RichTextBoxFinds
        Return _findOptions
    End Function

    Public Sub SetFindOptions(ByVal value As RichTextBoxFinds)
        _findOptions = value
    End Sub

    ''' <summary>
    ''' 构造函数
    ''' </summary>
    Public Sub New(Optional ByVal svSearchText As String = "", Optional ByVal vSearchOptions As RichTextBoxFinds = RichTextBoxFinds.None)
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Initialize the search text to the value passed in.
        SetSearchText(svSearchText)

        ' Initialize the search options to the value passed in.
        SetFindOptions(vSearchOptions)

    End Sub

    ''' <summary>
    ''' Empty text cancels validation, so focus stays in this box and Find cannot close the dialog;
    ''' the Cancel button, check boxes and radio buttons skip validation, so they stay usable.
    ''' </summary>
    Private Sub txtSearchText_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSearchText.Validating

        Dim vbCancel As Boolean

        ' If the search text is an empty string, cancel the event.
        If String.IsNullOrEmpty(txtSearchText.Text) Then

            vbCancel = True
            e.Cancel = vbCancel
            Beep()

            ' Notify the user that the search text cannot be null.
            MessageBox.Show("查找内容不能为空.", Me.Text, MessageBoxButtons.OK)

        End If
    End Sub

    ''' <summary>
    ''' Callers receive Abort from this button, while closing by the title bar gives Cancel.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Set the DialogResult so that the calling method knows how the
        ' dialog box was terminated.
        Me.DialogResult = System.Windows.Forms.DialogResult.Abort
    End Sub

    ''' <summary>
    ''' If validation fails, DialogResult stays None and the dialog remains open with the settings
    ''' unchanged.
    ''' </summary>
    Private Sub btnFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFind.Click

        Dim vbOption As Boolean, vbMatchWholeWord As Boolean, vbMatchCase As Boolean, vbSearchUp As Boolean

        ' Ensure that all the child controls are validated.
        vbOption = ValidateChildren()

        ' If all input is valid, get the
        ' search text and search options.
        If vbOption = True Then

            ' Set the search text to the value in txtSearchText.
            SetSearchText(txtSearchText.Text)

            ' Get the values of the controls to determine searching options.
            vbSearchUp = rdoSearchUp.Checked

            ' The direction step assigns instead of combining, so any other flags passed to the
            ' constructor are dropped; the next two steps add to this value, so it must come
            ' first.
            Select Case vbSearchUp
                Case True
                    SetFindOptions(RichTextBoxFinds.Reverse)
                Case Else
                    SetFindOptions(RichTextBoxFinds.None)
            End Select

            vbMatchCase = chkMatchCase.Checked

            Select Case vbMatchCase
                Case True
                    SetFindOptions(GetFindOptions() Or RichTextBoxFinds.MatchCase)
                Case Else
                    SetFindOptions(GetFindOptions() And (Not RichTextBoxFinds.MatchCase))
            End Select

            vbMatchWholeWord = chkMatchWholeWord.Checked

            Select Case vbMatchWholeWord
                Case True
                    SetFindOptions(GetFindOptions() Or RichTextBoxFinds.WholeWord)
                Case Else
                    SetFindOptions(GetFindOptions() And (Not RichTextBoxFinds.WholeWord))
            End Select

            ' Set the DialogResult so that the calling method knows how
            ' the dialog box was terminated.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        End If
    End Sub

    Private Sub FindForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set before the fields are loaded, this blocks focus from leaving the text box while its
        ' Validating event is cancelled.
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange

        ' The search text will have been set prior to display.
        txtSearchText.Text = GetSearchText()

        ' Check the search options
        ' and set the form's controls accordingly.
        chkMatchCase.Checked = (GetFindOptions() And RichTextBoxFinds.MatchCase) <> 0
        chkMatchWholeWord.Checked = (GetFindOptions() And RichTextBoxFinds.WholeWord) <> 0

        If (GetFindOptions() And RichTextBoxFinds.Reverse) > 0 Then
            rdoSearchUp.Checked = True
        Else
            rdoSearchDown.Checked = True
        End If

    End Sub
End Class
End Namespace
