' Stand-in for the maker's Aldenor.Data.SwDbNetProvider: which driver SwDbConnection hands its SQL to.
Namespace Aldenor.Data

    Public Enum SwDbNetProvider
        ''' <summary>The default: SQLite through Mono.Data.Sqlite (standing in for the Access file).</summary>
        SwSqlite = 0
        ''' <summary>Standing in for the OLE DB Excel driver: reads a CSV file as one sheet.</summary>
        SwOleDb = 1
    End Enum

End Namespace
