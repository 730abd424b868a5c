' Loads layout records from a data file beside the executable into _importBuffer, and reacts to
' two check boxes by calling ComputeNumericResult. LoadImportData resets the buffer to a single
' slot, then, if the file is found, opens the import source, reads a page size and a record count,
' and fills slots 1 through count. The two check box handlers pass the same path and second
' argument but different third arguments, and choose the last argument from the box's checked
' state.
Namespace App.Import
    Partial Friend Class BarCodePrintForm
        Inherits Form

        Private Sub LoadImportData()
            Dim fileExists As Boolean
            Dim count As Long

            ' Always leaves slot 0 so Items is never Nothing and entries from an earlier load are
            ' dropped. If the data file is missing, only this slot remains and PageSize keeps its
            ' earlier value.
            ReDim _importBuffer.Items(0)

            ' The result gates the whole load; when false, the buffer keeps only the slot from the
            ' ReDim above.
            fileExists = IsFlagSet(CombinePaths(GetStartupPath(), Resources2.ResourceStrings.GetString(74360)))
            If fileExists Then
                ResetImportSource(_importData)
                OpenImportSource(_importData, CombinePaths(GetStartupPath(), Resources2.ResourceStrings.GetString(74360)))
                _importBuffer.PageSize = ReadImportHeader(_importData)
                count = ReadImportCount(_importData)
                ' Bounds run 0 to count, so a count of 3 gives slots 0 to 3, with records in 1 to
                ' 3 and slot 0 left empty; CInt throws OverflowException if count exceeds the
                ' Integer range.
                ReDim _importBuffer.Items(CInt(count))

                ' Passing i as the last argument puts record n in slot n; a count of zero or less
                ' skips the loop.
                For i As Long = 1 To count
                    ' DirectCast throws InvalidCastException unless _importData is an
                    ' MDImportData.
                    DirectCast(_importData, SideSingleTemplate.MDImportData).GetOneData(_importBuffer.Items(i).Location, _importBuffer.Items(i).Size, _importBuffer.Items(i).Font, _importBuffer.Items(i).Kind, _importBuffer.Items(i).Source, _importBuffer.Items(i).Text, _importBuffer.Items(i).Extra, _importBuffer.Items(i).LineStart, _importBuffer.Items(i).LineEnd, _importBuffer.Items(i).Picture, i)
                Next
            End If
        End Sub

        ''' <summary>
        ''' The branches differ only in the last argument.
        ''' </summary>
        Private Sub ValidateCheckBox1(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
            If IsCheckBoxChecked(CheckBox1) Then
                ComputeNumericResult(CombinePaths(GetStartupPath(), Resources2.ResourceStrings.GetString(74128)), Resources2.ResourceStrings.GetString(3736), Resources2.ResourceStrings.GetString(74154), Resources2.ResourceStrings.GetString(4000))
            Else
                ComputeNumericResult(CombinePaths(GetStartupPath(), Resources2.ResourceStrings.GetString(74128)), Resources2.ResourceStrings.GetString(3736), Resources2.ResourceStrings.GetString(74154), Resources2.ResourceStrings.GetString(7520))
            End If
        End Sub

        Private Sub ValidateCheckBox3(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
            If IsCheckBoxChecked(CheckBox3) Then
                ComputeNumericResult(CombinePaths(GetStartupPath(), Resources2.ResourceStrings.GetString(74128)), Resources2.ResourceStrings.GetString(3736), Resources2.ResourceStrings.GetString(74174), Resources2.ResourceStrings.GetString(4000))
            Else
                ComputeNumericResult(CombinePaths(GetStartupPath(), Resources2.ResourceStrings.GetString(74128)), Resources2.ResourceStrings.GetString(3736), Resources2.ResourceStrings.GetString(74174), Resources2.ResourceStrings.GetString(7520))
            End If
        End Sub

        Friend Shared Sub InitializeSharedState()
            Host.StartupHelper.Initialize()
        End Sub

    End Class
End Namespace
