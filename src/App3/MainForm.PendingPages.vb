Namespace App3
    Partial Friend Class BSForm

        ''' <summary>
        ''' Makes a page whose class is not in the build yet by its name, and gives Nothing until
        ''' the class is there. Each line that calls this goes back to New once its page is in the
        ''' build; this piece goes when none is left.
        ''' </summary>
        Private Shared Function NewPage(ByVal typeName As String) As Form
            Dim pageType As Type = Type.GetType(typeName)
            If pageType Is Nothing Then
                Return Nothing
            End If
            Return CType(Activator.CreateInstance(pageType), Form)
        End Function

    End Class
End Namespace
