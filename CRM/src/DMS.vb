''' <summary>
''' Das Dokumentenfenster der Navigation (MDI: ToolStripButton_Nav_DMS, gespeichertes Layout). Es ist das Fenster aus
''' DMS_alt, dessen Designer es "DMS" nennt; Steuerelemente und Code stehen dort.
''' </summary>
Public Class DMS
    Inherits DMS_alt
End Class
