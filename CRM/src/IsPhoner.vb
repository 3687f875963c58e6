Imports System.Runtime.InteropServices
''' <summary>
''' Module zur Prüfung, ob Rapi und Phoner vorhanden sind
''' Diese Prüfungen müssten eigentlich auch in Funktionen
''' bzw. Eigenschaften einer Klasse gepackt werden. Lass
''' ich aber mal so, da ich hier nur im Module arbeite...
''' </summary>
Module IsPhoner

	Private Declare Function GetSystemDirectory Lib "kernel32" Alias "GetSystemDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
	Public Phoner_Da As Boolean 'Global-Flag für Phoner da oder nicht
	''' <summary>
	''' Prüfung ob es eine Datei gibt
	''' </summary>
	''' <param name="vorlagedatei">Dateiname, ext. optional Wildcard</param>
	''' <returns>Bolean (im Zusammenspiel mit Wildcard bleibt nur True)</returns>
	Private Function FileExist(ByRef vorlagedatei As String) As Boolean

		On Error GoTo FileExistErrorHandler

		FileExist = False

		If CStr(vorlagedatei) = "" Then

			Exit Function

		Else

			Dim tmp As Object = Dir(vorlagedatei, vbReadOnly Or vbHidden Or vbSystem)

			If tmp > "" Then

				If InStr(vorlagedatei, "*") = 0 And InStr(vorlagedatei, "?") = 0 Then

					' Without wildcards, a zero-length file counts as missing. An error here jumps
					' to the handler, which returns False.
					If FileLen(vorlagedatei) > 0 Then

						FileExist = True

					Else

						FileExist = False

					End If

				End If

				' With wildcards, any match from Dir counts, and the size is not checked.
				If InStr(vorlagedatei, "*") > 0 Or InStr(vorlagedatei, "?") > 0 Then

					FileExist = True

				End If

			Else

				FileExist = False

			End If

		End If

FileExistErrorHandler:
		Exit Function
	End Function

	Private Function SYSTEM_DIR() As String
		Dim lRetVal As Integer
		Dim sBuffer As String

		sBuffer = Space(255)
		lRetVal = GetSystemDirectory(sBuffer, Len(sBuffer))
		' GetSystemDirectory returns the path length without the terminating null, so Left cuts
		' off the space padding; a return of 0 gives an empty string.
		SYSTEM_DIR = Left(sBuffer, lRetVal)

	End Function
	''' <summary>
	''' help routine to test the availability of Phoner
	''' </summary>
	''' <returns>Boolean</returns>
	Private Function TestDeclaration() As Boolean
		'create the object
		TestDeclaration = True
		Try
			' Creating the COM object is the test itself; if it cannot be created, the exception
			' yields False.
			Dim objPhoner As Object = New Phoner.CPhoner
			objPhoner = Nothing
		Catch ex As Exception
			TestDeclaration = False
		End Try
	End Function
	''' <summary>
	''' Public function to test PhonerExists
	''' </summary>
	''' <returns>Boolean</returns>
	Public Function PhonerExists() As Boolean

		On Error GoTo PhonerExistsErrorHandler

		Dim Verzeichnis As String
		Dim SuccessRON As Boolean
		Dim SuccessRPC As Boolean

		SuccessRON = False
		SuccessRPC = False

		Dim Dateibestanden As Boolean = False

		If TestDeclaration() Then
			SuccessRPC = True
		End If
		Verzeichnis = SYSTEM_DIR() & "\capi2*.dll"

		If FileExist(Verzeichnis) Then
			SuccessRON = True
		End If

		' The result depends only on whether the Phoner object could be created.
		If SuccessRPC Then
			Return SuccessRPC
		End If
		Return False

PhonerExistsErrorHandler:
		Return False

	End Function
End Module
