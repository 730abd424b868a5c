Namespace ek
Public Class SessionKinds
    ''' <summary>The database kinds that DatabaseGateway selects: 1 SQL Server, 2 MySQL, 3 OLE DB (Access).</summary>
    Public Enum SessionKind
        SQLSERVER = 1
        MySql = 2
        Network = 2
        Remote = 2
        Update = 2
        Local = 3
    End Enum
End Class
End Namespace
