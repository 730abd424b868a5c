Namespace App.Forms3
Partial Class ConfigForm
    Inherits ae.BaseForm

End Class
End Namespace
