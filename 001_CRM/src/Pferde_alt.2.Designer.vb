Partial Class Pferde_alt
    Inherits Pferde

End Class
