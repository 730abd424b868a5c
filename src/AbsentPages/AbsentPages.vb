' The pages and dialogs below are named by the main window (App3/MainForm.*.vb) but are absent
' from the source: no class of the program fits them (no caption id, flag or constructor shape
' matches). Each is the plainest form of its name, so that its entry opens an empty page or dialog.

Namespace DataBrowser2
Friend Class DataBrowserForm
    Inherits Form
End Class
End Namespace

Namespace DataBrowser3
Friend Class DataBrowserForm
    Inherits Form
End Class
End Namespace

Namespace Reporting2
Friend Class ReportForm
    Inherits Form
End Class
End Namespace

Namespace App.Forms6
Friend Class ImportForm
    Inherits Form
End Class
End Namespace

Namespace ProgressReports
Friend Class ProgressReportForm
    Inherits Form
End Class
End Namespace

Namespace cn
Friend Class ReportForm
    Inherits Form
End Class
End Namespace

Namespace cl
Friend Class MainForm
    Inherits Form
End Class
End Namespace

Namespace ci
Friend Class ExportPanel
    Inherits Form
End Class
End Namespace

Namespace fq
''' <summary>Opened with 0 from the customer settings entry and with 1 from the supplier settings entry.</summary>
Friend Class ToolbarPanel
    Inherits Form

    Public Sub New(kind As Integer)
    End Sub
End Class
End Namespace
