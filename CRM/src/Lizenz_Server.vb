''' <summary>
''' Lizenztypen der Datenbankserver, wie Lizenz.LizenzTyp sie liefert (16 und mehr: Demoversion)
''' </summary>
Public Enum Lizenz_Server
    SQLite = 0
    MSSQL = 1
    MySQL = 3
    SQLiteVersion1Theke = 16
    MSSQLVersion1Theke = 17
    MySQLVersion1Theke = 19
End Enum
