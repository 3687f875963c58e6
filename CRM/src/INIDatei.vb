Imports System.IO

''' <summary>
''' Liest und schreibt Werte einer INI-Datei ([Sektion], Schluessel=Wert)
''' </summary>
Public Class INIDatei
    Private Dateipfad As String

    Public Sub New(ByVal Pfad As String)
        Dateipfad = Pfad
    End Sub

    ''' <summary>
    ''' Wert eines Schlüssels, sonst der Standardwert; wie bei Windows höchstens BufferSize - 1 Zeichen
    ''' </summary>
    Public Function WertLesen(ByVal Sektion As String, ByVal Schluessel As String, ByVal Standardwert As String, ByVal BufferSize As Integer) As String
        Dim Wert As String = Standardwert
        If File.Exists(Dateipfad) Then
            ' The whole file is read again on every call. A missing file leaves the default value.
            Dim Zeilen() As String = File.ReadAllLines(Dateipfad)
            Dim Position As Integer = Finde(Zeilen, Sektion, Schluessel)
            If Position >= 0 Then
                ' Everything after the first = is the trimmed value, so a value may itself contain
                ' =.
                Wert = Zeilen(Position).Substring(Zeilen(Position).IndexOf("="c) + 1).Trim
            End If
        End If
        ' Example: BufferSize 5 cuts "abcdefg" to "abcd". A BufferSize of 0 or less yields an
        ' empty string through Math.Max, and this applies to the default value too.
        If Wert.Length > BufferSize - 1 Then
            Wert = Wert.Substring(0, Math.Max(BufferSize - 1, 0))
        End If
        Return Wert
    End Function

    Public Sub WertSchreiben(ByVal Sektion As String, ByVal Schluessel As String, ByVal Wert As String)
        Dim Zeilen As New List(Of String)
        If File.Exists(Dateipfad) Then
            Zeilen.AddRange(File.ReadAllLines(Dateipfad))
        End If
        Dim Position As Integer = Finde(Zeilen.ToArray, Sektion, Schluessel)
        If Position >= 0 Then
            ' An existing key line is replaced whole, so its original spacing around = is lost.
            Zeilen(Position) = Schluessel & "=" & Wert
        Else
            Dim Kopf As Integer = Zeilen.FindIndex(Function(z) z.Trim.Equals("[" & Sektion & "]", StringComparison.OrdinalIgnoreCase))
            If Kopf < 0 Then
                Zeilen.Add("[" & Sektion & "]")
                Zeilen.Add(Schluessel & "=" & Wert)
            Else
                ' A new key goes directly below its section header, ahead of that section's
                ' existing keys. A missing section is appended at the end of the file.
                Zeilen.Insert(Kopf + 1, Schluessel & "=" & Wert)
            End If
        End If
        ' The whole file is rewritten, and it is created if it does not exist.
        File.WriteAllLines(Dateipfad, Zeilen)
    End Sub

    ''' <summary>
    ''' Zeile des Schlüssels in seiner Sektion, -1 wenn es ihn nicht gibt
    ''' </summary>
    Private Function Finde(ByVal Zeilen() As String, ByVal Sektion As String, ByVal Schluessel As String) As Integer
        Dim InSektion As Boolean = False
        For i As Integer = 0 To Zeilen.Length - 1
            Dim Zeile As String = Zeilen(i).Trim
            If Zeile.StartsWith("[") Then
                ' Any line starting with [ switches the current section, so keys above the first
                ' header never match. Section and key names are compared case-insensitively.
                InSektion = Zeile.Equals("[" & Sektion & "]", StringComparison.OrdinalIgnoreCase)
            ElseIf InSektion AndAlso Zeile.Contains("=") Then
                If Zeile.Substring(0, Zeile.IndexOf("="c)).Trim.Equals(Schluessel, StringComparison.OrdinalIgnoreCase) Then
                    ' The first matching line wins, so a duplicate key later in the same section
                    ' is never read or written.
                    Return i
                End If
            End If
        Next
        Return -1
    End Function
End Class
