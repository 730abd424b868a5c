' Prints a report page laid out from the items in `_importBuffer.Items`, filled with summary
' values and detail records for the current source. `SetCurrentSource` stores the source key and
' calls `ApplySourceToPreview`, which points the print document at the configured printer and
' starts printing. Printing raises `PrintPage`, which runs `DrawReportPage`. That method finds the
' header column items, draws every layout item, and pushes items below the header band down by the
' height of the detail rows. It then writes each detail record under the header columns. A menu
' command resets totals after confirmation, and `CheckBox2` toggles `Label14`.
Imports System.Drawing.Printing
Imports App.Dialogs
Imports Timing
Imports DataAccess14
Namespace App.Import
Partial Friend Class BarCodePrintForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a `StartupDialog` from two resource strings. Only an OK result reaches `ResetTotals`;
    ''' any other result leaves the totals unchanged.
    ''' </summary>
    Private Sub OnPrintClick(ByVal sender As Object, ByVal e As EventArgs) Handles 清空ToolStripMenuItem.Click
        Dim 默认模板 As StartupDialog
        Dim 是否确定 As Boolean
        默认模板 = New StartupDialog(Resources2.ResourceStrings.GetString(73578), Resources2.ResourceStrings.GetString(12258))
        是否确定 = 默认模板.ShowDialog() = System.Windows.Forms.DialogResult.OK
        If Not 是否确定 Then
            Exit Sub
        End If
        ResetTotals()
    End Sub

    ''' <summary>
    ''' Runs on `CheckBox2`'s `CheckedChanged` event each time the box changes state.
    ''' </summary>
    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox2.CheckedChanged
        Dim 是否选中 As Boolean
        是否选中 = IsCheckBoxChecked(CheckBox2)
        ' The label's visibility follows the check box state.
        If 是否选中 Then
            Label14.Visible = True
        Else
            Label14.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' `DrawReportPage` reads `_currentSource` to choose its summary values and detail records, so
    ''' it is assigned before printing starts.
    ''' </summary>
    Private Sub SetCurrentSource(ByVal source As String)
        _currentSource = source
        ApplySourceToPreview()
    End Sub

    Private Sub ApplySourceToPreview()
        ' Walks from the document's printer settings to its default page settings and their
        ' printer, and applies `AppStartup.Settings.PrinterName` there. `PrintPages` then drives
        ' the `PrintPage` event.
        SetPrinterName(GetPageSettingsPrinter(GetDefaultPageSettings(GetDocumentPrinterSettings(PrintDocument))), AppStartup.Settings.PrinterName)
        PrintPages(PrintDocument)
    End Sub

    Private Sub OnPrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument.PrintPage
        DrawReportPage(e)
    End Sub

    ''' <summary>
    ''' Draws in four passes: locate the header columns, measure the lowest item edge, draw every
    ''' layout item, then draw the detail rows. Brush, pen and format are disposed on both normal
    ''' exits.
    ''' </summary>
    Private Sub DrawReportPage(ByRef e As PrintPageEventArgs)
        Dim 排列方式 As System.Drawing.StringFormat
        Dim 画刷 As System.Drawing.SolidBrush
        Dim 画笔 As System.Drawing.Pen
        ' These stay `Nothing` unless an item's text matches the matching header resource string.
        Dim 名称列 As AppStartup.ControlInfo = Nothing
        Dim 编码列 As AppStartup.ControlInfo = Nothing
        Dim 数量列 As AppStartup.ControlInfo = Nothing
        Dim 金额列 As AppStartup.ControlInfo = Nothing
        Dim 数据集 As TimestampTracker
        Dim 明细 As gq.ColumnRecord()

        排列方式 = New System.Drawing.StringFormat
        画刷 = New System.Drawing.SolidBrush(GetBlackColor())
        画笔 = New System.Drawing.Pen(GetBlackColor())
        SetStringAlignment(排列方式, System.Drawing.StringAlignment.Center)
        SetStringLineAlignment(排列方式, System.Drawing.StringAlignment.Center)
        ' `表头Y` takes the Y of the last matching header item found. Items within 40 units below it
        ' form the header band, which is never shifted.
        Dim 表头Y As Long = 0
        Dim 内容底部 As Long = 0
        Dim 控件上界 As Long = 0
        Dim 行偏移 As Long = 0
        控件上界 = GetArrayUpperBound(_importBuffer.Items, 1)
        If Not 控件上界 > 0 Then
            排列方式.Dispose()
            画刷.Dispose()
            画笔.Dispose()
            Exit Sub
        End If
        数据集 = New TimestampTracker
        明细 = New gq.ColumnRecord(0) {}
        数据集 = CType(GetPrinterSettingsValue(_currentSource), TimestampTracker)
        RecordRepository.LoadRecords(明细, _currentSource)

        ' If several items match the same header text, the later one wins both the column slot and
        ' `表头Y`.
        For 序号 As Long = 1 To 控件上界
            If CompareStrings(_importBuffer.Items(序号).Text, Resources2.ResourceStrings.GetString(33486), False) = 0 Then
                表头Y = _importBuffer.Items(序号).Location.Y
                名称列 = _importBuffer.Items(序号)
            End If
            If CompareStrings(_importBuffer.Items(序号).Text, Resources2.ResourceStrings.GetString(33414), False) = 0 Then
                表头Y = _importBuffer.Items(序号).Location.Y
                编码列 = _importBuffer.Items(序号)
            End If
            If CompareStrings(_importBuffer.Items(序号).Text, Resources2.ResourceStrings.GetString(74292), False) = 0 Then
                表头Y = _importBuffer.Items(序号).Location.Y
                数量列 = _importBuffer.Items(序号)
            End If
            If CompareStrings(_importBuffer.Items(序号).Text, Resources2.ResourceStrings.GetString(34590), False) = 0 Then
                表头Y = _importBuffer.Items(序号).Location.Y
                金额列 = _importBuffer.Items(序号)
            End If
        Next

        ' `内容底部` ends as the largest Y plus Height among all items, the bottom of the laid-out
        ' content.
        For 项 As Long = 1 To 控件上界
            If _importBuffer.Items(项).Location.Y + _importBuffer.Items(项).Size.Height > 内容底部 Then
                内容底部 = _importBuffer.Items(项).Location.Y + _importBuffer.Items(项).Size.Height
            End If
        Next

        行偏移 = GetArrayUpperBound(明细, 1) * 20 - 20
        ' This overrides the earlier centred setting before anything is drawn, so all text is
        ' left-aligned and vertically centred.
        SetStringAlignment(排列方式, System.Drawing.StringAlignment.Near)
        SetStringLineAlignment(排列方式, System.Drawing.StringAlignment.Center)
        ' Paints white over the full page width, down to the content bottom plus the row offset.
        FillRectangleOnGraphics(GetPrintGraphics(e), GetWhiteBrush(), New System.Drawing.Rectangle(0, 0, _importBuffer.PageSize.Width, CInt(内容底部 + 行偏移)))

        For 控件号 As Long = 1 To 控件上界
            With _importBuffer.Items(控件号)
                ' Items whose top lies within the header band keep their position; the rest are
                ' moved down by `行偏移`.
                If .Location.Y <= 表头Y + 40 Then
                    Dim 种类 As String = .Kind
                    If CompareStrings(种类, Resources2.ResourceStrings.GetString(74300), False) = 0 Then
                        ' Lines are tested by their start point, not by the item location, to
                        ' decide whether they shift.
                        If .LineStart.Y <= 表头Y + 40 Then
                            DrawLineOnGraphics(GetPrintGraphics(e), 画笔, .LineStart, .LineEnd)
                        Else
                            DrawLineOnGraphics(GetPrintGraphics(e), 画笔, New System.Drawing.Point(.LineStart.X, CInt(.LineStart.Y + 行偏移)), New System.Drawing.Point(.LineEnd.X, CInt(.LineEnd.Y + 行偏移)))
                        End If
                    ElseIf CompareStrings(种类, Resources2.ResourceStrings.GetString(74308), False) = 0 Then
                        ' Static text is drawn in the item's own rectangle.
                        DrawTextOnGraphics(GetPrintGraphics(e), .Text, .Font, 画刷, ToRectangleF(New System.Drawing.Rectangle(.Location, .Size)), 排列方式)
                    ElseIf CompareStrings(种类, Resources2.ResourceStrings.GetString(74320), False) = 0 Then
                        ' Field items take their text from `.Source`: one of two report settings,
                        ' the minimum or average from `数据集`, or the current time formatted by a
                        ' resource format string. An unmatched source leaves the text empty.
                        Dim 文本 As String = ""
                        Dim 字段 As String = .Source
                        If CompareStrings(字段, Resources2.ResourceStrings.GetString(74332), False) = 0 Then
                            文本 = AppStartup.Settings.ReportField1
                        ElseIf CompareStrings(字段, Resources2.ResourceStrings.GetString(33414), False) = 0 Then
                            文本 = 数据集.MinimumValue.ToString()
                        ElseIf CompareStrings(字段, Resources2.ResourceStrings.GetString(34590), False) = 0 Then
                            文本 = 数据集.AverageValue.ToString()
                        ElseIf CompareStrings(字段, Resources2.ResourceStrings.GetString(74340), False) = 0 Then
                            文本 = AppStartup.Settings.ReportField2
                        ElseIf CompareStrings(字段, Resources2.ResourceStrings.GetString(74348), False) = 0 Then
                            文本 = Format(Now, Resources2.ResourceStrings.GetString(3860))
                        End If
                        ' An empty field draws nothing.
                        If CompareStrings(文本, "", False) <> 0 Then
                            DrawTextOnGraphics(GetPrintGraphics(e), 文本, .Font, 画刷, ToRectangleF(New System.Drawing.Rectangle(.Location, .Size)), 排列方式)
                        End If
                    ElseIf CompareStrings(种类, Resources2.ResourceStrings.GetString(14978), False) = 0 Then
                        ' Picture items are drawn only when an image is present.
                        If .Picture IsNot Nothing Then
                            DrawImageOnGraphics(GetPrintGraphics(e), .Picture, New System.Drawing.Rectangle(.Location, .Size))
                        End If
                    End If
                Else
                    ' Same dispatch as the header band, except text, fields and pictures are drawn
                    ' with Y plus `行偏移`.
                    Dim 类型 As String = .Kind
                    If CompareStrings(类型, Resources2.ResourceStrings.GetString(74300), False) = 0 Then
                        ' A line that starts inside the header band is still drawn unshifted here.
                        If .LineStart.Y <= 表头Y + 40 Then
                            DrawLineOnGraphics(GetPrintGraphics(e), 画笔, .LineStart, .LineEnd)
                        Else
                            DrawLineOnGraphics(GetPrintGraphics(e), 画笔, New System.Drawing.Point(.LineStart.X, CInt(.LineStart.Y + 行偏移)), New System.Drawing.Point(.LineEnd.X, CInt(.LineEnd.Y + 行偏移)))
                        End If
                    ElseIf CompareStrings(类型, Resources2.ResourceStrings.GetString(74308), False) = 0 Then
                        DrawTextOnGraphics(GetPrintGraphics(e), .Text, .Font, 画刷, ToRectangleF(New System.Drawing.Rectangle(New System.Drawing.Point(.Location.X, CInt(.Location.Y + 行偏移)), .Size)), 排列方式)
                    ElseIf CompareStrings(类型, Resources2.ResourceStrings.GetString(74320), False) = 0 Then
                        Dim 内容 As String = ""
                        Dim 字段名 As String = .Source
                        If CompareStrings(字段名, Resources2.ResourceStrings.GetString(74332), False) = 0 Then
                            内容 = AppStartup.Settings.ReportField1
                        ElseIf CompareStrings(字段名, Resources2.ResourceStrings.GetString(33414), False) = 0 Then
                            内容 = 数据集.MinimumValue.ToString()
                        ElseIf CompareStrings(字段名, Resources2.ResourceStrings.GetString(34590), False) = 0 Then
                            内容 = 数据集.AverageValue.ToString()
                        ElseIf CompareStrings(字段名, Resources2.ResourceStrings.GetString(74340), False) = 0 Then
                            内容 = AppStartup.Settings.ReportField2
                        ElseIf CompareStrings(字段名, Resources2.ResourceStrings.GetString(74348), False) = 0 Then
                            内容 = Format(Now, Resources2.ResourceStrings.GetString(3860))
                        End If
                        If CompareStrings(内容, "", False) <> 0 Then
                            DrawTextOnGraphics(GetPrintGraphics(e), 内容, .Font, 画刷, ToRectangleF(New System.Drawing.Rectangle(New System.Drawing.Point(.Location.X, CInt(.Location.Y + 行偏移)), .Size)), 排列方式)
                        End If
                    ElseIf CompareStrings(类型, Resources2.ResourceStrings.GetString(14978), False) = 0 Then
                        If .Picture IsNot Nothing Then
                            DrawImageOnGraphics(GetPrintGraphics(e), .Picture, New System.Drawing.Rectangle(New System.Drawing.Point(.Location.X, CInt(.Location.Y + 行偏移)), .Size))
                        End If
                    End If
                End If
            End With
        Next

        ' Row n is drawn at the column's Y + 30 + (n-1)*20. With a header at Y 100, rows 1, 2 and
        ' 3 land at 130, 150 and 170. `MemberName`, `Discount`, `PhoneNo` and `BirthMonth` go
        ' under `名称列`, `编码列`, `数量列` and `金额列`, using each column's font, X and size.
        For 行 As Integer = 1 To GetArrayUpperBound(明细, 1)
            DrawTextOnGraphics(GetPrintGraphics(e), 明细(行).MemberName, 名称列.Font, 画刷, ToRectangleF(New System.Drawing.Rectangle(New System.Drawing.Point(名称列.Location.X, 名称列.Location.Y + 30 + (行 - 1) * 20), 名称列.Size)), 排列方式)
            DrawTextOnGraphics(GetPrintGraphics(e), 明细(行).Discount.ToString(), 编码列.Font, 画刷, ToRectangleF(New System.Drawing.Rectangle(New System.Drawing.Point(编码列.Location.X, 编码列.Location.Y + 30 + (行 - 1) * 20), 编码列.Size)), 排列方式)
            DrawTextOnGraphics(GetPrintGraphics(e), ToStringValue(明细(行).PhoneNo), 数量列.Font, 画刷, ToRectangleF(New System.Drawing.Rectangle(New System.Drawing.Point(数量列.Location.X, 数量列.Location.Y + 30 + (行 - 1) * 20), 数量列.Size)), 排列方式)
            DrawTextOnGraphics(GetPrintGraphics(e), ToStringValue(明细(行).BirthMonth), 金额列.Font, 画刷, ToRectangleF(New System.Drawing.Rectangle(New System.Drawing.Point(金额列.Location.X, 金额列.Location.Y + 30 + (行 - 1) * 20), 金额列.Size)), 排列方式)
        Next
        排列方式.Dispose()
        画刷.Dispose()
        画笔.Dispose()
    End Sub
End Class
End Namespace
