' Helpers that accept loosely typed Object values, cast each one to a concrete Windows Forms, GDI+
' or printing type, and forward a single call. Other members pass their arguments straight to
' data, startup, import and INI routines and return whatever those give back. No helper keeps
' state between calls. Each one uses DirectCast, so an argument of any other type throws
' InvalidCastException at the call site instead of being converted.
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.CompilerServices
Imports WC_PrintTemplate
Imports Validator
Imports DataAccess14
Imports DataAccess13
Imports Tokens
Imports DataAccess6
Imports App
Imports LegacyIni
Imports SideSingleTemplate

Namespace App.Import
Partial Class BarCodePrintForm
    Inherits System.Windows.Forms.Form

    Friend Shared Sub SetColumnReadOnly(column As Object, value As Boolean)
        DirectCast(column, DataGridViewColumn).ReadOnly = value
    End Sub

    Friend Shared Function GetGridRowCount(grid As Object) As Integer
        Return DirectCast(grid, DataGridView).RowCount
    End Function

    ''' <summary>
    ''' With textCompare True, strings are compared the way Option Compare Text compares them,
    ''' ignoring case. The result comes back as Object, so callers convert it, for example with
    ''' ToBooleanValue.
    ''' </summary>
    Friend Shared Function CompareObjectsEqual(left As Object, right As Object, textCompare As Boolean) As Object
        Return Operators.CompareObjectEqual(left, right, textCompare)
    End Function

    ''' <summary>
    ''' This is a late-bound And, not AndAlso, so both operands are always evaluated. On Booleans it
    ''' is logical, and on integers it is bitwise, so 6 And 3 gives 2.
    ''' </summary>
    Friend Shared Function AndObjects(left As Object, right As Object) As Object
        Return left And right
    End Function

    ''' <summary>
    ''' CBool turns zero into False and any other number into True. It also accepts the strings
    ''' "True" and "False", and throws InvalidCastException on other text.
    ''' </summary>
    Friend Shared Function ToBooleanValue(value As Object) As Boolean
        Return CBool(value)
    End Function

    Friend Shared Function AddGridRow(rows As Object) As Integer
        Return DirectCast(rows, DataGridViewRowCollection).Add()
    End Function

    Friend Shared Function IsCheckBoxChecked(checkBox As Object) As Boolean
        Return DirectCast(checkBox, CheckBox).Checked
    End Function

    ''' <summary>
    ''' This only builds the exception for the given VB error number; the caller decides whether to
    ''' throw it.
    ''' </summary>
    Friend Shared Function CreateProjectError(errorNumber As Integer) As Object
        Return ProjectData.CreateProjectError(errorNumber)
    End Function

    ''' <summary>
    ''' Math.Round without a mode rounds halves to the even neighbour, so 2.5 gives 2 and 3.5 gives
    ''' 4.
    ''' </summary>
    Friend Shared Function RoundValue(value As Double) As Double
        Return Math.Round(value)
    End Function

    ''' <summary>
    ''' A Nothing argument casts to a Nothing string, so Trim then throws NullReferenceException.
    ''' </summary>
    Friend Shared Function TrimText(text As Object) As Object
        Return DirectCast(text, String).Trim()
    End Function

    ''' <summary>
    ''' Mid counts from 1, so Mid("ABCDEF", 2, 3) gives "BCD". A length that runs past the end
    ''' returns only the remaining characters, and a start below 1 throws ArgumentException.
    ''' </summary>
    Friend Shared Function MidText(text As Object, start As Integer, length As Integer) As Object
        Return Mid(DirectCast(text, String), start, length)
    End Function

    ''' <summary>
    ''' CChar keeps only the first character, so "AB" gives "A"c.
    ''' </summary>
    Friend Shared Function ToCharValue(text As Object) As Char
        Return CChar(DirectCast(text, String))
    End Function

    ''' <summary>
    ''' Char.IsDigit accepts any Unicode decimal digit, not only 0 to 9.
    ''' </summary>
    Friend Shared Function IsDigitChar(value As Char) As Boolean
        Return Char.IsDigit(value)
    End Function

    Friend Shared Function IsTextValid(text As Object) As Boolean
        Return DataAccess15.TryReadStatusFlag(text)
    End Function

    Friend Shared Function IsLowerChar(value As Char) As Boolean
        Return Char.IsLower(value)
    End Function

    Friend Shared Function IsUpperChar(value As Char) As Boolean
        Return Char.IsUpper(value)
    End Function

    Friend Shared Function IsTextAllowed(text As Object) As Boolean
        Return DataAccess15.TryReadEntries(text)
    End Function

    Friend Shared Function IsTextRestricted(text As Object) As Boolean
        Return DataAccess15.TryLoadStatusRows(text)
    End Function

    ''' <summary>
    ''' The grid reports -1 here when a column header is clicked; GetMouseEventColumnIndex likewise
    ''' returns -1 for the row header.
    ''' </summary>
    Friend Shared Function GetMouseEventRowIndex(args As Object) As Integer
        Return DirectCast(args, DataGridViewCellMouseEventArgs).RowIndex
    End Function

    Friend Shared Function GetMouseEventColumnIndex(args As Object) As Integer
        Return DirectCast(args, DataGridViewCellMouseEventArgs).ColumnIndex
    End Function

    ''' <summary>
    ''' This returns Nothing when the grid has no current cell.
    ''' </summary>
    Friend Shared Function GetCurrentGridRow(grid As Object) As Object
        Return DirectCast(grid, DataGridView).CurrentRow
    End Function

    ''' <summary>
    ''' Moving the current cell can raise the grid's leave, validation and enter events before this
    ''' returns.
    ''' </summary>
    Friend Shared Sub SetCurrentGridCell(grid As Object, cell As Object)
        DirectCast(grid, DataGridView).CurrentCell = DirectCast(cell, DataGridViewCell)
    End Sub

    ''' <summary>
    ''' CDate parses with the current culture, so the same text can give different dates on
    ''' differently configured machines. Text that does not parse throws InvalidCastException.
    ''' </summary>
    Friend Shared Function ToDateValue(text As Object) As DateTime
        Return CDate(DirectCast(text, String))
    End Function

    ''' <summary>
    ''' Queued window messages are handled here, so other event handlers of the form can run before
    ''' this returns.
    ''' </summary>
    Friend Shared Sub ProcessPendingEvents()
        Application.DoEvents()
    End Sub

    Friend Shared Function InvokeReportRun(arg1 As Object, arg2 As Object, arg3 As Object, arg4 As Object, arg5 As Object, arg6 As Object) As Object
        Return AccessDataGateway.LoadRecordFromFields(arg1, arg2, arg3, arg4, arg5, arg6)
    End Function

    ''' <summary>
    ''' The argument must be a String array; Nothing elements add nothing to the result.
    ''' </summary>
    Friend Shared Function ConcatStrings(parts As Object) As Object
        Return String.Concat(DirectCast(parts, String()))
    End Function

    Friend Shared Function RunTextOperation(arg1 As Object, arg2 As Object, arg3 As Object, arg4 As Object, arg5 As Object, arg6 As Object) As Object
        Return DataAccess15.ReadRecordWithArgs(arg1, arg2, arg3, arg4, arg5, arg6)
    End Function

    Friend Shared Function IsValidData(value As Object) As Boolean
        Return RecordRepository.SaveNewRecord(value)
    End Function

    Friend Shared Function IsReportReady(value As Object) As Boolean
        Return AccessDataGateway.SaveRecordAmount(value)
    End Function

    Friend Shared Function IsPrinterAvailable(value As Object) As Boolean
        Return DataAccessor.InsertRecord(value)
    End Function

    Friend Shared Function GetDocumentPrinterSettings(document As Object) As Object
        Return DirectCast(document, PrintDocument).PrinterSettings
    End Function

    Friend Shared Function GetDefaultPageSettings(settings As Object) As Object
        Return DirectCast(settings, PrinterSettings).DefaultPageSettings
    End Function

    Friend Shared Function GetPageSettingsPrinter(pageSettings As Object) As Object
        Return DirectCast(pageSettings, PageSettings).PrinterSettings
    End Function

    ''' <summary>
    ''' Where the settings give no printer name, the printer stays the machine's default one.
    ''' </summary>
    Friend Shared Sub SetPrinterName(settings As Object, printerName As Object)
        ' CStr(Nothing) is "", so a Nothing name also leaves the printer unchanged.
        If CStr(printerName) <> "" Then DirectCast(settings, PrinterSettings).PrinterName = DirectCast(printerName, String)
    End Sub

    Friend Shared Sub PrintPages(document As Object)
        ' Print raises PrintPage once per page, repeating while the handler sets HasMorePages.
        DirectCast(document, System.Drawing.Printing.PrintDocument).Print()
    End Sub

    ''' <summary>
    ''' MarginBounds is the page area inside the margins, in hundredths of an inch.
    ''' </summary>
    Friend Shared Function GetMarginBounds(args As Object) As Rectangle
        Return DirectCast(args, PrintPageEventArgs).MarginBounds
    End Function

    Friend Shared Function GetBlackColor() As Color
        Return Color.Black
    End Function

    Friend Shared Sub SetStringAlignment(format As Object, alignment As StringAlignment)
        DirectCast(format, StringFormat).Alignment = alignment
    End Sub

    Friend Shared Sub SetStringLineAlignment(format As Object, alignment As StringAlignment)
        DirectCast(format, StringFormat).LineAlignment = alignment
    End Sub

    ''' <summary>
    ''' The rank counts from 1; for a one-dimensional array of five items, UBound(values, 1) gives
    ''' 4.
    ''' </summary>
    Friend Shared Function GetArrayUpperBound(values As Object, rank As Integer) As Integer
        Return UBound(DirectCast(values, Array), rank)
    End Function

    Friend Shared Function GetPrinterSettingsValue(value As Object) As Object
        Return DataAccessor.MapRecord(value)
    End Function

    Friend Shared Function GetPrintGraphics(args As Object) As Object
        Return DirectCast(args, PrintPageEventArgs).Graphics
    End Function

    Friend Shared Function GetWhiteBrush() As Object
        ' Brushes.White is a shared system brush, so callers must not dispose it.
        Return Brushes.White
    End Function

    Friend Shared Sub FillRectangleOnGraphics(graphics As Object, brush As Object, bounds As Rectangle)
        DirectCast(graphics, Graphics).FillRectangle(DirectCast(brush, Brush), bounds)
    End Sub

    Friend Shared Sub DrawLineOnGraphics(graphics As Object, pen As Object, startPoint As Point, endPoint As Point)
        DirectCast(graphics, Graphics).DrawLine(DirectCast(pen, Pen), startPoint, endPoint)
    End Sub

    Friend Shared Function ToRectangleF(bounds As Rectangle) As RectangleF
        ' Rectangle widens to RectangleF implicitly, so (10, 20, 30, 40) becomes the same values
        ' as Single.
        Return bounds
    End Function

    Friend Shared Sub DrawTextOnGraphics(graphics As Object, text As Object, font As Object, brush As Object, bounds As RectangleF, format As Object)
        ' Text wraps inside the bounds and is placed by the StringFormat's Alignment and
        ' LineAlignment, which SetStringAlignment and SetStringLineAlignment set.
        DirectCast(graphics, Graphics).DrawString(DirectCast(text, String), DirectCast(font, Font), DirectCast(brush, Brush), bounds, DirectCast(format, StringFormat))
    End Sub

    Friend Shared Sub DrawImageOnGraphics(graphics As Object, image As Object, bounds As Rectangle)
        ' The image is scaled to fill the bounds, whatever its own size.
        DirectCast(graphics, Graphics).DrawImage(DirectCast(image, Image), bounds)
    End Sub

    Friend Shared Function ToStringValue(value As Double) As Object
        ' CStr follows the current culture, so 1.5 can come out as "1,5" on some machines.
        Return CStr(value)
    End Function

    Friend Shared Function IsFlagSet(value As Object) As Boolean
        Return AppStartup.IsLargeFile(value)
    End Function

    ''' <summary>
    ''' This and the next three helpers each cast their argument to MDImportData and make one call
    ''' on it.
    ''' </summary>
    Friend Shared Sub ResetImportSource(importData As Object)
        DirectCast(importData, MDImportData).IntLoad()
    End Sub

    Friend Shared Function OpenImportSource(importData As Object, fileName As Object) As Boolean
        Return DirectCast(importData, MDImportData).InPutData(DirectCast(fileName, String))
    End Function

    Friend Shared Function ReadImportHeader(importData As Object) As Size
        Return DirectCast(importData, MDImportData).GetSize()
    End Function

    Friend Shared Function ReadImportCount(importData As Object) As Long
        Return DirectCast(importData, MDImportData).GetZongShu()
    End Function

    Friend Shared Function ComputeNumericResult(arg1 As Object, arg2 As Object, arg3 As Object, arg4 As Object) As Long
        ' The Long returned by IniFileApi.WriteIni passes back unchanged.
        Return IniFileApi.WriteIni(arg1, arg2, arg3, arg4)
    End Function

End Class
End Namespace
