' Holds loosely typed text fields and numeric values, and the constructor resets each one to an
' empty string or zero.
Namespace Effects
Partial Friend Class StateMachine

    Public Ticks As Long
    Public Label As Object
    Public Title As Object
    Public Prefix As Object
    Public Suffix As Object
    Public Notes As Object
    Public Summary As Object
    Public Ratio As Double
    Public Caption As Object
    Public Weight As Double
    Public Scale As Double
    Public Footer As Object

    Public Sub New()

        ' This runs before the defaults below, so any values it gives these fields are
        ' overwritten.
        InitializeInstance(Me)

        Ticks = 0
        Label = ""
        Title = ""
        Prefix = ""
        Suffix = ""
        Notes = ""
        Summary = ""
        Ratio = 0
        Caption = ""
        Weight = 0
        Scale = 0
        Footer = ""

    End Sub
End Class
End Namespace
