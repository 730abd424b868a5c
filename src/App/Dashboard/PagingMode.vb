Namespace App.Dashboard
''' <summary>The two orderings of DashboardControl's pages (SortOrder); Normal picks the first.</summary>
Public Enum PagingMode
    Normal = 0
    Reverse = 1
End Enum

Public Delegate Sub ActionHandler()
End Namespace
