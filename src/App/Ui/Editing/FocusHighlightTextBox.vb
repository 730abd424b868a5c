' Draws a one-pixel underline after each paint message and turns the box white while it has focus.
' The underline is red only when the box is focused and editable, otherwise black, and LostFocus
' restores the color that GotFocus last saved.
Imports App.Controls3

Namespace App.Ui.Editing
    Friend Class FocusHighlightTextBox : Inherits CustomTextBox
        ''' <summary>
        ''' 重写窗体过程
        ''' </summary>
        ''' <param name="e">message struct</param>
        Protected Overrides Sub WndProc(ByRef e As Windows.Forms.Message)
            ' The base painting runs first so the underline is drawn on top of it rather than
            ' painted over.
            MyBase.WndProc(e)
            '处理完 0x000F（WM_PAINT）消息后，在控件上绘制底边线
            If e.Msg = &HF Then
                Using g As Graphics = Me.CreateGraphics()
                    If Me.Focused And Not Me.ReadOnly Then
                        Using SelectPen As New Pen(Color.Red, 1)
                            ' Height - 1 is the last visible row, for example row 19 of a box 20
                            ' pixels high.
                            g.DrawLine(SelectPen, 0, Me.Height - 1, Me.Width, Me.Height - 1)
                        End Using
                    Else
                        Using UnSelectPen As New Pen(Color.Black, 1)
                            g.DrawLine(UnSelectPen, 0, Me.Height - 1, Me.Width, Me.Height - 1)
                        End Using
                    End If
                End Using
            End If
        End Sub
        ''' <summary>
        ''' Holds the color saved by the latest GotFocus, which LostFocus puts back.
        ''' </summary>
        Private BeforeBackColor As Color
        Private Sub SetFocusBackgroundColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
            '保存获得焦点前的背景颜色
            BeforeBackColor = Me.BackColor
            If Not Me.ReadOnly Then
                Me.BackColor = Color.White
            End If
        End Sub
        Private Sub SetControlBackgroundColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
            '恢复获得焦点前的背景颜色
            Me.BackColor = BeforeBackColor
        End Sub
    End Class
End Namespace
