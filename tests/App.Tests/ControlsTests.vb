Imports App.Controls2
Imports App.Controls3
Imports ComboWidgets
Imports ProgressWidgets

Public Class ControlsTests

    ' Sends each character as WM_CHAR through the control's own message handling, as a keystroke
    ' arrives under Mono.
    Private Shared Sub TypeKeys(target As Control, keys As String)
        For Each c As Char In keys
            Dim m As Message = Message.Create(target.Handle, &H102, New IntPtr(AscW(c)), IntPtr.Zero)
            target.WindowTarget.OnMessage(m)
            Application.DoEvents()
        Next
    End Sub

    Private Shared Function Snapshot(control As Control) As Byte()
        Using bmp As New Bitmap(control.Width, control.Height)
            control.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
            Using stream As New MemoryStream()
                bmp.Save(stream, Imaging.ImageFormat.Png)
                Return stream.ToArray()
            End Using
        End Using
    End Function

    <Fact>
    Public Sub CustomTextBoxAcceptsAndRefusesTypedKeysByDataType()
        Using form As New Form()
            Dim anyText As New CustomTextBox()
            Dim integerBox As New CustomTextBox With {.DataType = CustomTextBox.TextDataType.Key}
            Dim decimalBox As New CustomTextBox With {.DataType = CustomTextBox.TextDataType.Num}
            Dim addressBox As New CustomTextBox With {.DataType = CustomTextBox.TextDataType.IPAddress}
            form.Controls.AddRange(New Control() {anyText, integerBox, decimalBox, addressBox})
            form.Show()
            TypeKeys(anyText, "12a 3")
            TypeKeys(integerBox, "12a 3")
            TypeKeys(decimalBox, "4b5")
            ' A Chinese character typed through an input method has no case, and is refused too.
            TypeKeys(integerBox, "二")
            TypeKeys(decimalBox, "五")
            TypeKeys(addressBox, "192x9")
            Assert.Equal("12a 3", anyText.Text)
            Assert.Equal("123", integerBox.Text)
            Assert.Equal("45", decimalBox.Text)
            ' "1929" would be an octet above 255, so the last digit is refused.
            Assert.Equal("192", addressBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SearchComboBoxCompletesTypedTextFromMatchingItems()
        Using form As New Form()
            Dim combo As New SearchComboBox With {.AutoCompleteEnabled = True}
            combo.Items.AddRange(New Object() {"香蕉", "apple", "apricot", "banana"})
            form.Controls.Add(combo)
            form.Show()
            combo.Focus()
            TypeKeys(combo, "ap")
            Assert.Equal("apple", combo.Text)
            TypeKeys(combo, "r")
            Assert.Equal("apricot", combo.Text)
            combo.Text = ""
            TypeKeys(combo, "香")
            Assert.Equal("香蕉", combo.Text)
            combo.Text = ""
            TypeKeys(combo, "x")
            Assert.Equal("x", combo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub GlowButtonShowsCaptionSetThroughText()
        Using form As New Form()
            Dim button As New GlowButton()
            form.Controls.Add(button)
            form.Show()
            Dim blank As Byte() = Snapshot(button)
            button.Text = "开始查询"
            Assert.NotEqual(blank, Snapshot(button))
        End Using
    End Sub

    <Fact>
    Public Sub ProgressViewSpinsWhileShown()
        Using form As New Form()
            Dim view As New ProgressView With {.Visible = False}
            form.Controls.Add(view)
            form.Show()
            view.Visible = True
            Dim first As Byte() = Snapshot(view.ProgressIndicator1)
            Dim turned As Boolean = PumpUntil(Function() Not first.SequenceEqual(Snapshot(view.ProgressIndicator1)), 2)
            Assert.True(turned)
        End Using
    End Sub

End Class
