' Stand-in for the Phoner softphone (a host program with a COM server, not here): a plain object
' with the interface Phoner.CPhoner. Calls come in through EingehenderAnruf and go out through
' MakeCall; each change of a call's state raises OnChangeState with the call's id, and
' GetCallInfo tells its state. Answers, hang-ups and dialled numbers are recorded.
Namespace Global.Phoner

    Public Class Softphone
        Implements CPhoner

        Private Class Anruf
            Public Status As TCallState
            Public Richtung As TDirection
            Public Anrufer As String
            Public Angerufener As String
        End Class

        Private ReadOnly Anrufe As New Dictionary(Of Integer, Anruf)
        Private LetzteID As Integer

        Public ReadOnly Property GewählteNummern As New List(Of String)
        Public ReadOnly Property AngenommeneAnrufe As New List(Of Integer)
        Public ReadOnly Property AufgelegteAnrufe As New List(Of Integer)

        Public Event OnChangeState As ICPhonerEvents_OnChangeStateEventHandler Implements ICPhonerEvents_Event.OnChangeState
        Public Event OnFilePlayed As ICPhonerEvents_OnFilePlayedEventHandler Implements ICPhonerEvents_Event.OnFilePlayed
        Public Event OnDTMF As ICPhonerEvents_OnDTMFEventHandler Implements ICPhonerEvents_Event.OnDTMF

        ' A call from the given number rings; returns its id.
        Public Function EingehenderAnruf(Nummer As String) As Integer
            Return NeuerAnruf(TDirection.dirIN, Nummer, "", TCallState.csRinging)
        End Function

        ' Dials the number; the other side answers at once.
        Public Sub MakeCall(Number As String) Implements ICPhoner.MakeCall
            GewählteNummern.Add(Number)
            Dim CallID As Integer = NeuerAnruf(TDirection.dirOUT, "", Number, TCallState.csConnecting)
            Wechseln(CallID, TCallState.csConnected)
        End Sub

        Public Sub AnswerCall(CallID As Integer) Implements ICPhoner.AnswerCall
            AngenommeneAnrufe.Add(CallID)
            If Anrufe.ContainsKey(CallID) AndAlso Anrufe(CallID).Status = TCallState.csRinging Then
                Wechseln(CallID, TCallState.csConnected)
            End If
        End Sub

        Public Sub DisconnectCall(CallID As Integer) Implements ICPhoner.DisconnectCall
            AufgelegteAnrufe.Add(CallID)
            Beenden(CallID)
        End Sub

        ' Returns 1 and the call's data for a known call, 0 otherwise.
        Public Function GetCallInfo(CallID As Integer, ByRef Status As TCallState, ByRef Direction As TDirection,
                                    ByRef CallerID As String, ByRef CalledID As String) As Integer Implements ICPhoner.GetCallInfo
            Dim a As Anruf = Nothing
            If Not Anrufe.TryGetValue(CallID, a) Then
                Status = TCallState.csIdle : Direction = TDirection.dirIN : CallerID = "" : CalledID = ""
                Return 0
            End If
            Status = a.Status : Direction = a.Richtung : CallerID = a.Anrufer : CalledID = a.Angerufener
            Return 1
        End Function

        Public Sub MakeCallOver(Number As String, MSN As String) Implements ICPhoner.MakeCallOver
            MakeCall(Number)
        End Sub

        Public Sub GetState(CallID As Integer, ByRef StateString As Object) Implements ICPhoner.GetState
            StateString = If(Anrufe.ContainsKey(CallID), Anrufe(CallID).Status.ToString, "")
        End Sub

        Public Sub GetDirection(CallID As Integer, ByRef DirectionString As Object) Implements ICPhoner.GetDirection
            DirectionString = If(Anrufe.ContainsKey(CallID), Anrufe(CallID).Richtung.ToString, "")
        End Sub

        Public Sub GetCallerID(CallID As Integer, ByRef CallerID As Object) Implements ICPhoner.GetCallerID
            CallerID = If(Anrufe.ContainsKey(CallID), Anrufe(CallID).Anrufer, "")
        End Sub

        Public Sub GetCalledID(CallID As Integer, ByRef CalledID As Object) Implements ICPhoner.GetCalledID
            CalledID = If(Anrufe.ContainsKey(CallID), Anrufe(CallID).Angerufener, "")
        End Sub

        ' No SMS, tones, sound files or recordings on this stand-in.
        Public Sub SendSMS(Number As String, Msg As String) Implements ICPhoner.SendSMS
            Throw New NotSupportedException("SMS")
        End Sub

        Public Sub SendDTMF(CallID As Integer, DTMF As String) Implements ICPhoner.SendDTMF
            Throw New NotSupportedException("DTMF")
        End Sub

        Public Sub SendWAVE(CallID As Integer, FileName As String) Implements ICPhoner.SendWAVE
            Throw New NotSupportedException("WAVE")
        End Sub

        Public Sub GetRecordedWAVE(CallID As Integer, ByRef FileName As Object) Implements ICPhoner.GetRecordedWAVE
            FileName = ""
        End Sub

        Private Function NeuerAnruf(Richtung As TDirection, Anrufer As String, Angerufener As String, Status As TCallState) As Integer
            LetzteID += 1
            Anrufe(LetzteID) = New Anruf With {.Richtung = Richtung, .Anrufer = Anrufer, .Angerufener = Angerufener}
            Wechseln(LetzteID, Status)
            Return LetzteID
        End Function

        ' A call that is not over goes to disconnected and then to idle; others stay as they are.
        Private Sub Beenden(CallID As Integer)
            If Not Anrufe.ContainsKey(CallID) Then Return
            Dim Status As TCallState = Anrufe(CallID).Status
            If Status = TCallState.csIdle OrElse Status = TCallState.csDisconnected Then Return
            Wechseln(CallID, TCallState.csDisconnected)
            Wechseln(CallID, TCallState.csIdle)
        End Sub

        Private Sub Wechseln(CallID As Integer, Status As TCallState)
            Anrufe(CallID).Status = Status
            RaiseEvent OnChangeState(CallID)
        End Sub

    End Class

End Namespace
