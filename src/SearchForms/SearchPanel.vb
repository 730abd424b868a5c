' Wraps a text box and an image button into one search control that raises its own parameterless
' Click event, whether the button is clicked or Enter is typed, so callers handle a single event
' for both.
Namespace SearchForms
Class SearchPanel

    Sub New()
        _value = "搜索商品名称"
        _text = ""
        ' 此调用是设计器所必需的。
        InitializeComponent()

    End Sub


    Private _value As Object
    Friend Delegate Sub ClickHandler()
    ''' <summary>
    ''' Shadows hides the inherited Click event, so handlers attached through a SearchPanel
    ''' reference receive this event instead.
    ''' </summary>
    Public Shadows Event Click As ClickHandler


    Private _text As Object

    Private Sub PngButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton1.MouseClick
        RaiseEvent Click()
    End Sub
    Public Property SearchText() As String
        Get
            Return MyTextBox1.DisplayedText()
        End Get
        Set(ByVal value As String)
            MyTextBox1.Text = value
        End Set
    End Property
    Public Property InputText() As String
        Get
            Return MyTextBox1.PromptText
        End Get
        Set(ByVal value As String)
            MyTextBox1.PromptText = value
        End Set
    End Property
    Public Sub FocusSearch()
        MyTextBox1.Focus()
    End Sub
    Private Sub TextBox1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox1.KeyPress
        Select Case e.KeyChar = Chr(Keys.Enter)

            Case True
                ' Marking the key handled keeps the text box from handling the Enter character
                ' itself.
                e.Handled = True
                RaiseEvent Click()
        End Select
    End Sub
End Class
End Namespace
