''' <summary>
''' Hält die Tafel (TableLayoutPanel1), die Stallplan und Boards als Bild drucken: die Aufrufer setzen
''' ihre Tafel ein, zeichnen sie mit DrawToBitmap und schließen das Formular wieder.
''' </summary>
Public Class Stallplan_drucken

End Class
