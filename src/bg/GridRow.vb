Namespace bg
''' <summary>
''' An order line: the record of Effects.StateMachine under the name the entry pages and
''' App.Data.DataAccess15 give it.
''' </summary>
Friend Class GridRow
    Inherits Effects.StateMachine
End Class
End Namespace
