Namespace App.Skin
''' <summary>The skinned base of the login and the yes/no dialog: the same base as ae.BaseForm.</summary>
Public Class SkinnedForm
    Inherits ae.BaseForm
End Class
End Namespace
