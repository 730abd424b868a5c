Namespace App.Ui2
Partial Friend Class ConfigForm
    Inherits ae.BaseForm

    Friend WithEvents MyTextBox18 As App.Controls3.CustomTextBox
    Friend WithEvents MyTextBox17 As App.Controls3.CustomTextBox
    Friend WithEvents MyComboBox4 As ComboWidgets.SearchComboBox
    Friend WithEvents MyComboBox3 As ComboWidgets.SearchComboBox
    Friend WithEvents MyComboBox2 As ComboWidgets.SearchComboBox
    Friend WithEvents MyComboBox1 As ComboWidgets.SearchComboBox
    Friend WithEvents MyTextBox11 As App.Controls3.CustomTextBox
    Friend WithEvents MyTextBox16 As App.Controls3.CustomTextBox
    Friend WithEvents MyTextBox15 As App.Controls3.CustomTextBox
    Friend WithEvents MyTextBox12 As App.Controls3.CustomTextBox
    Friend WithEvents MyTextBox14 As App.Controls3.CustomTextBox
    Friend WithEvents MyTextBox13 As App.Controls3.CustomTextBox
End Class
End Namespace
