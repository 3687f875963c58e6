''' <summary>
''' Declares the public class Info_Anzeige; this declaration itself adds no members, state or
''' behavior.
''' </summary>
Public Class Info_Anzeige

End Class
