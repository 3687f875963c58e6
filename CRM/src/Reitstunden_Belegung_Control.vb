Public Class Reitstunden_Belegung_Control
    Dim X_index As Integer = 0
    Dim Y_index As Integer = 0
    Dim IDTermin As Integer = 0
    ''' <summary>
    ''' The default of 1 gives one bookable row when Anzahl is never set.
    ''' </summary>
    Dim Anzahl_Reiter As Integer = 1
    Public DragDropEnabled As Boolean 'wird in DragDrop in der Letzen Zeile der Sub Verschieben Aufruf auf True gesetzt um die Label Fenster zur Bearbeitung zu öffnen

    Dim conn, conn2, cmd, cmd2, reader, reader2

    Dim DatenbankString As String

    ''' <summary>
    ''' This fetches new connection, command and reader objects on every call. Only the second set
    ''' is used in this control.
    ''' </summary>
    Public Function DBconnect()
        'Datenbankverbindung

        Dim CRM_DB As New DBinterface

        '***************************************************************
        conn = CRM_DB.Connection_1()
        cmd = CRM_DB.Command_1()
        reader = CRM_DB.DataReader_1()

        conn2 = CRM_DB.Connection_2()
        cmd2 = CRM_DB.Command_2()
        reader2 = CRM_DB.DataReader_2()

        DatenbankString = CRM_DB.Datenbankstring()
    End Function

    ''' <summary>
    ''' Setting Termin or Anzahl does not redraw; call Raster_erstellen_neu afterwards.
    ''' </summary>
    Public Property Termin() As Integer
        Get
            Return IDTermin
        End Get
        Set(ByVal value As Integer)
            Me.IDTermin = value
        End Set
    End Property

    Public Property Anzahl() As Integer
        Get
            Return Anzahl_Reiter
        End Get
        Set(ByVal value As Integer)
            Me.Anzahl_Reiter = value
        End Set
    End Property

    Public Function Raster_erstellen_neu()

        Dim User As New BenutzerInfo

        Dim ReitstundeInfo As New ReitstundenInfo
        Dim TerminInfo As New TerminInfo
        Dim Pferde_Info As New PferdeInfo
        Dim KontaktInfo As New KontaktInfo

        'Verbindung zur Datenbank herstellen
        DBconnect()

        '*********************************************
        ' alle Labels aus dem TableLayoutPanel Entfernen
        '*********************************************
        Dim alte_Controls(TableLayoutPanel_Reitstunde_Belegung.Controls.Count - 1) As Control
        TableLayoutPanel_Reitstunde_Belegung.Controls.CopyTo(alte_Controls, 0)
        TableLayoutPanel_Reitstunde_Belegung.Controls.Clear()
        For Each alt_Control As Control In alte_Controls
            alt_Control.Dispose()
        Next

        System.GC.Collect()
        '*******************************************************************************************************
        'Koordinate der Labels könnten aus ner Funktion abgefragt werden!
        'wird dann mit TableLayoutPanel_Reitstunde_Belegung.controls.add(label1,x,Y) in ner schleife erstellt
        '*******************************************************************************************************
        'Die größe der Control ist davon abhängig wie viele Label erstellt werden
        Me.TableLayoutPanel_Reitstunde_Belegung.ColumnCount = 2

        '******************************************
        'Label-Array erstellen , welches angezeigt wird
        '******************************************
        Dim z_lbl As Integer = 0

        'Alle Labels aus dem Array suchen was besetzt ist und dann ins TableLayoutPanel übertragen
        'Reiter und Pferd Name aus Kontakte + Pferde Datenbank holen
        'mit array alle auslesen , oder Absolut in Schleife für jedes Feld abfragen
        Try

            '********************************************
            '*Alle Label durchsuchen die 1 sind == besetzt
            '********************************************
            Y_index = 0

            Dim reiter_name, Pferde_name, pferde_bemerkung As String


            Dim SQL_Abfrage As String

            'Ausgabe der Belegung auf dem Interface
            Dim IDKontakt, IDPferd As Integer

            ' Only rows with a contact above 0 are read. A horse ID of 0 is still accepted, so a
            ' rider without a horse gets a row.
            SQL_Abfrage = "SELECT * FROM Kontakt_Termine where (ID_Termine ='" & IDTermin & "' and (ID_Pferd >='0' and ID_Kontakt >'0'));"

            '****************************************************************************************************************
            'Datenbankverbindung für Dataset2 , weil ja in der Schleife noch ein Dataset aufgemacht wird, in dem die User stehen. Funktioniert 
            '****************************************************************************************************************

            'Datenbankverbindung öffnen
            conn2.ConnectionString = DatenbankString
            cmd2.Connection = conn2
            conn2.Open()
            'Anweisungen SQL an den Server senden
            cmd2.CommandText = SQL_Abfrage
            'Und die SQL-Anweisungen ausführen 
            reader2 = cmd2.ExecuteReader()
            ' With no bookings the loop is skipped and Y_index stays 0, so every row up to
            ' Anzahl_Reiter is empty.
            Dim a_Benutzer_gefunden As Boolean = reader2.HasRows
            If a_Benutzer_gefunden = True Then
                Do While reader2.Read
                    Try
                        Dim Kontakt_Info As New Reitstunden_Label_Control

                        ' Column 0 holds the rider and column 1 the horse. The rider label reuses
                        ' PferdID and Pferdename for the contact ID and name, told apart by Status
                        ' 0 versus 2.
                        IDKontakt = reader2("ID_Kontakt")
                        Kontakt_Info.PferdID = IDKontakt
                        Kontakt_Info.Pferdename = KontaktInfo.Get_Kontakt_Namen(Kontakt_Info.PferdID)
                        ' The flag is copied into each label when it is built. Changing
                        ' DragDropEnabled later has no effect until Raster_erstellen_neu runs
                        ' again.
                        Kontakt_Info.DragDropEnabled = Me.DragDropEnabled
                        Kontakt_Info.Button_Entfernen.Visible = Me.DragDropEnabled ' wird nicht gerendert beim starten
                        Kontakt_Info.Status = 0
                        Kontakt_Info.Bemerkung = " "
                        Kontakt_Info.Termin = IDTermin
                        Kontakt_Info.Termin_Art = 8 'Wert wird verwendet um die Filterung zu bestimmen

                        Kontakt_Info.BackColor = Me.BackColor

                        'Label mit Inhalt dem Controll hinzufügen
                        TableLayoutPanel_Reitstunde_Belegung.Controls.Add(Kontakt_Info, 0, Y_index)

                        '***************
                        'Pferdes Anzeigen
                        '***************
                        Dim Pferd_Info As New Reitstunden_Label_Control

                        IDPferd = reader2("ID_Pferd")
                        Pferd_Info.PferdID = IDPferd
                        Pferd_Info.Pferdename = Pferde_Info.Get_Pferd_Namen_String(Pferd_Info.PferdID)
                        Pferd_Info.DragDropEnabled = Me.DragDropEnabled
                        Pferd_Info.Button_Entfernen.Visible = Me.DragDropEnabled ' wird nicht gerendert beim starten
                        Pferd_Info.Status = 2
                        Pferd_Info.Bemerkung = Pferde_Info.Get_Pferd_Lotboard_Info_String(Pferd_Info.PferdID)
                        Pferd_Info.Termin = IDTermin
                        Pferd_Info.Termin_Art = 8 'Wert wird verwendet um die Filterung zu bestimmen
                        Pferd_Info.BackColor = Me.BackColor

                        'Label mit Inhalt dem Controll hinzufügen
                        TableLayoutPanel_Reitstunde_Belegung.Controls.Add(Pferd_Info, 1, Y_index)


                    Catch ex As Exception
                        Dim ErrorExcep As Exception = ex

                    End Try
                    ' The row index advances even when the per-row handler swallowed an error. A
                    ' failing booking therefore keeps its row, possibly with only the rider label,
                    ' and still counts toward the capacity.
                    Y_index += 1

                Loop
            End If

            ' The reader and connection are closed before the empty rows are built, which need no
            ' database access.
            reader2.Close()
            conn2.Close()

            '--------------------------------------------------------
            'jetzt alle restlichen Labels zum Buchen erstellen 
            '--------------------------------------------------------

            If Y_index < Anzahl_Reiter Then

                Try
                    ' Booked rows are never cut to the capacity. With capacity 4 and 2 bookings,
                    ' rows 2 and 3 get empty pairs. With 5 bookings and capacity 3, five rows show
                    ' and none are empty.
                    While Y_index < Anzahl_Reiter
                        '**************                                   
                        '* REITER
                        '**************                                   
                        Dim Reiter As New Reitstunden_Label_Control

                        ' The empty rider label carries IDTermin like the empty horse label beside
                        ' it, so a rider dropped on it lands in this lesson.
                        Reiter.PferdID = Nothing
                        Reiter.Pferdename = " "
                        Reiter.DragDropEnabled = Me.DragDropEnabled
                        Reiter.Button_Entfernen.Visible = Me.DragDropEnabled ' wird nicht gerendert beim starten
                        Reiter.Bemerkung = " "
                        Reiter.Termin = IDTermin
                        Reiter.Termin_Art = 8 'Wert wird verwendet um die Filterung zu bestimmen

                        Reiter.BackColor = Me.BackColor

                        'Label mit Inhalt dem Controll hinzufügen
                        TableLayoutPanel_Reitstunde_Belegung.Controls.Add(Reiter, 0, Y_index)

                        '*************
                        '* PFERD
                        'ID , Name , Bemerkung 
                        '*************
                        Dim Pferd As New Reitstunden_Label_Control

                        Pferd.PferdID = Nothing
                        Pferd.Pferdename = " "
                        Pferd.DragDropEnabled = Me.DragDropEnabled
                        Pferd.Button_Entfernen.Visible = Me.DragDropEnabled ' wird nicht gerendert beim starten
                        Pferd.Bemerkung = pferde_bemerkung
                        Pferd.Termin = IDTermin
                        Pferd.Termin_Art = 8 'Wert wird verwendet um die Filterung zu bestimmen
                        'mit der Hintergrundfarbe dal label 
                        Pferd.BackColor = Me.BackColor

                        'Label mit Inhalt dem Controll hinzufügen
                        TableLayoutPanel_Reitstunde_Belegung.Controls.Add(Pferd, 1, Y_index)

                        Y_index += 1

                    End While
                Catch ex As Exception
                    Dim ErrorExcep As Exception = ex
                End Try
            End If


            System.GC.Collect()

        Catch ex As Exception
            Dim ErrorExcep As Exception = ex
            If reader2 IsNot Nothing Then reader2.Close()
            If conn2 IsNot Nothing Then conn2.Close()
            MessageBox.Show(ErrorExcep.Message, "Control Reitstunden Board Belegung - Speicherplatz", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TableLayoutPanel_Reitstunde_Belegung.Controls.Clear()
            System.GC.Collect()
            MessageBox.Show("Control Reitstunden Board Belegung: Die max. Anzahl(" & z_lbl & ") zum anzeigen der Labels ist erreicht.", "Speicherplatz", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Function

    ''' <summary>
    ''' Load builds the grid only once, so Termin, Anzahl and DragDropEnabled must be set before the
    ''' control loads. Otherwise it shows appointment 0 with a single empty row.
    ''' </summary>
    Private Sub Reitstunden_Belegung_Control_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Raster_erstellen_neu()
    End Sub
End Class
