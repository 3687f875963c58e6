''' <summary>
''' Reads, lists and changes appointments in the Termine table and their contact and horse
''' assignments in Kontakt_Termine, each public method running its own SQL through the shared conn,
''' cmd and reader fields. Each public method calls DBconnect before it touches the database, and
''' DBconnect replaces those fields, so a method that calls another method of the same instance
''' finds the fields swapped and conn closed when the call returns. Series are tied together through
''' the Root column: Set_Termin_Root makes an appointment its own root, and Termin_Serie_Get_Root,
''' Erstelle_Serie_Kontakte and the two _kommende_Termin methods collect series members by that
''' value. Failures inside the Try blocks are either shown in a message box or swallowed, and the
''' method then returns a default value; statements outside a Try pass their exceptions to the
''' caller.
''' </summary>
Public Class TerminInfo
    ''' <summary>
    ''' Declared without a type, so these are late-bound Object fields: calls such as conn.open or
    ''' reader.item are resolved at run time, and each DBconnect call overwrites them. conn2 and
    ''' cmd2 are used by Erstelle_Ressource alone, for its deletes.
    ''' </summary>
    Dim conn, conn2, cmd, cmd2, reader, reader2
    ''' <summary>
    ''' Connection string copied by DBconnect; each method assigns it to conn before opening,
    ''' because conn may be a newly supplied object.
    ''' </summary>
    Dim DatenbankString As String
    '##############################################################################
    '###########################    Connection    #################################
    '##############################################################################
    Private Function DBconnect()
        ' A new DBinterface is created on every call and its members replace the fields wholesale.
        ' The previous objects are not closed here, which is why Erstelle_Serie_Kontakte and
        ' Kopiere_Termin_Kontakte close conn before they call Termin_Ausbildung_Get_ID_Pferd.
        Dim DBi As New DBinterface
        conn = DBi.Connection_1
        cmd = DBi.Command_1
        reader = DBi.DataReader_1
        conn2 = DBi.Connection_2
        cmd2 = DBi.Command_2
        reader2 = DBi.DataReader_2

        DatenbankString = DBi.Datenbankstring
    End Function
    Private Sub AddParameter(ByVal command As Object, ByVal name As String, ByVal value As Object)
        ' The parameter is built through the command's own CreateParameter, so it matches whatever
        ' command object DBconnect supplied. Parameters accumulate on the command; every caller
        ' clears cmd.Parameters or cmd2.Parameters before adding, so a statement never carries
        ' names left over from an earlier one.
        Dim p As Object = command.CreateParameter()
        p.ParameterName = name
        p.Value = value
        command.Parameters.Add(p)
    End Sub
    '##############################################################################
    '##########################    Suchfunktionen    ##############################
    '##############################################################################
    Public Function Termin_Privat(ByVal ID As Integer) As Boolean
        ' Returns True only when the Privat column of appointment ID holds "J"; any other value, a
        ' missing row or an error before the value is read gives False. The ID is written into the
        ' SQL text as a quoted literal, as in most queries of this class.
        DBconnect()
        Dim ctext As String
        Dim SQLString As String = "SELECT Privat from Termine where ID_Termine = '" & ID & "'"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = SQLString
            reader = cmd.ExecuteReader()
            ' With several rows the last one wins. With none, ctext stays Nothing, which does not
            ' equal "J", so the result is False.
            While reader.read()
                ctext = reader.item("Privat")
            End While
            reader.close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termineinfo - Termin_Privat", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.close()
            conn.close()
        Finally
            ' Runs on success and failure alike, so conn is closed on every path through the Try.
            conn.close()
        End Try

        If ctext = "J" Then
            Return True
        Else
            Return False
        End If

    End Function
    '###################################################################
    '##########################   Equus User   #########################
    '###################################################################
    Public Function Termin_EquusUser_Int(ByVal ID As Integer) As String
        ' Returns the EquusUser column of appointment ID as text, or Nothing when no row matches
        ' or the read fails. A NULL value cannot be converted to String, so it ends in the Catch
        ' with a message.
        DBconnect()
        Dim ctext As String
        Dim SQLString As String = "SELECT EquusUser from Termine where ID_Termine = '" & ID & "'"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = SQLString
            reader = cmd.ExecuteReader()
            While reader.read()
                ctext = reader.item("EquusUser")
            End While
            reader.close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termineinfo - Termin_EquusUser_Int", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.close()
            conn.close()
        Finally
            conn.close()
        End Try
        Return ctext
    End Function
    '###################################################################
    '############################    Terminart   ########################
    '###################################################################
    Public Function Terminart_Int(ByVal ID As Integer) As String
        ' Returns Terminart as text. Erstelle_Serie_Kontakte and Kopiere_Termin_Kontakte store it
        ' in an Integer and branch on values 0 to 13; a Nothing result from a missing row or an
        ' error converts to 0 there and so takes the first branch.
        DBconnect()
        Dim ctext As String
        Dim SQLString As String = "SELECT Terminart from Termine where ID_Termine = '" & ID & "'"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = SQLString
            reader = cmd.ExecuteReader()
            While reader.read()
                ctext = reader.item("Terminart")
            End While
            reader.close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termineinfo - Terminart", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.close()
            conn.close()
        Finally
            conn.close()
        End Try
        Return ctext
    End Function
    '###################################################################
    '############################    Termin Betreff  ###################
    '###################################################################
    Public Function Termin_Betreff(ByVal ID As Integer) As String
        ' Returns the subject text of appointment ID, the last row's value if several match,
        ' Nothing when none does.
        DBconnect()
        Dim ctext As String
        Dim SQLString As String = "SELECT Betreff from Termine where ID_Termine = '" & ID & "'"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = SQLString
            reader = cmd.ExecuteReader()
            While reader.read()
                ctext = reader.item("Betreff")
            End While
            reader.close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termineinfo - Termin_Betreff", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.close()
            conn.close()
        Finally
            conn.close()
        End Try
        Return ctext
    End Function
    '###################################################################
    '############################    Termin Ende     ###################
    '###################################################################
    Public Function Termin_Ende(ByVal ID As Integer) As String
        DBconnect()
        Dim ctext As String
        Dim SQLString As String = "SELECT DatumEnde,ZeitEnde from Termine where ID_Termine = '" & ID & "'"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = SQLString
            reader = cmd.ExecuteReader()
            While reader.read()
                ' Date and time are joined with one blank, each as the database returns it, so the
                ' caller gets the DatumEnde text, a space, then the ZeitEnde text; Nothing when no
                ' row is found.
                ctext = reader.item("DatumEnde") & " " & reader.item("ZeitEnde")
            End While
            reader.close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termineinfo - Termin_Ende", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.close()
            conn.close()
        Finally
            conn.close()
        End Try
        Return ctext
    End Function
    '###################################################################
    '############################    Termin Anfang   ###################
    '###################################################################
    Public Function Termin_Anfang(ByVal ID As Integer) As String
        DBconnect()
        Dim ctext As String
        Dim SQLString As String = "SELECT Datum,Zeit from Termine where ID_Termine = '" & ID & "'"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = SQLString
            reader = cmd.ExecuteReader()
            While reader.read()
                ' Same shape as Termin_Ende, built from the start columns Datum and Zeit.
                ctext = reader.item("Datum") & " " & reader.item("Zeit")
            End While
            reader.close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termineinfo - Termin_Anfang", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.close()
            conn.close()
        Finally
            conn.close()
        End Try
        Return ctext
    End Function
    '###################################################################
    '############################    Termin Verleihpferde  #############
    '###################################################################
    Public Function Termin_Auflistung_Verleihpferde(ByVal ID_T As Integer, ByVal ID_K As Integer) As String
        DBconnect()
        Dim QueryString As String
        ' ID_K 0 means no contact filter, so every assignment of the appointment is listed; any
        ' other value limits the list to that contact's rows.
        Select Case ID_K
            Case 0
                QueryString = "SELECT * from Kontakt_Termine where ID_Termine = '" & ID_T & "';"
            Case Else
                QueryString = "SELECT * from Kontakt_Termine where (ID_Termine = '" & ID_T & "' and ID_Kontakt= '" & ID_K & "');"
        End Select

        Dim Ctext As String
        Dim PI As New PferdeInfo
        Dim counter As Integer = 0

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = QueryString
            reader = cmd.ExecuteReader
            While reader.Read                                                                       ' Kontakte durchsuchen und eine Liste erstellen 
                ' Ctext starts as Nothing, which concatenates as an empty string, so the text
                ' begins with a line feed: two rows give line feed, first name, line feed, second
                ' name. The names come back from Get_Pferd_Namen_String in the order the database
                ' returns the rows, since the query has no ORDER BY.
                Ctext = Ctext & vbLf & PI.Get_Pferd_Namen_String(reader.item("ID_Pferd"))
                counter = counter + 1
            End While
            ' The result is set through the function name; if the read fails before this line, the
            ' caller gets Nothing.
            Termin_Auflistung_Verleihpferde = Ctext
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termineinfo - Termin_Auflistung_Pferde", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    Public Function Termin_Auflistung_Pferde_zu_einem_Termin(ByVal ID_T As Integer) As String
        ' Lists the contacts joined to appointment ID_T whose Status is 2, one per line in Namen
        ' order, each as the part of Namen before the first hyphen, then " - ", then Firma1.
        ' Nothing is returned when no row has Status 2.
        DBconnect()
        Dim hasrows As Boolean
        Dim c As Integer = 1
        Dim pferdetext As String
        Dim SQLString As String = "SELECT Termine.ID_Termine, Kontakt.ID_Kontakt, Kontakt.Namen AS Name, Kontakt.Status, Kontakt.Firma1 FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where Termine.ID_Termine = '" & ID_T & "' order by Kontakt.Namen;"

        Dim count As Integer = 0
        Dim k As String
        Dim n As String
        Dim n1() As String
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = SQLString
            reader = cmd.ExecuteReader()

            hasrows = reader.hasrows
            If hasrows Then
                While reader.read
                    k = reader.item("Status")

                    ' k is a String, so the comparison converts it to a number; a Status that is
                    ' not numeric text throws and ends in the Catch.
                    If k = 2 Then
                        ' pferdetext starts as Nothing, which VB treats as equal to String.Empty,
                        ' so the first match is written without a leading line feed.
                        If pferdetext = String.Empty Then
                            ' Only the text before the first hyphen is kept, spaces included:
                            ' Namen "Luna-II" with Firma1 "Nord" gives "Luna - Nord". A name
                            ' without a hyphen is kept whole.
                            n1 = reader.item("Name").Split("-"c)
                            n = n1(0)
                            pferdetext = n & " - " & reader.item("Firma1")
                        Else
                            n1 = reader.item("Name").Split("-"c)
                            n = n1(0)
                            pferdetext = pferdetext & vbLf & n & " - " & reader.item("Firma1")
                        End If
                        count = count + 1
                    End If
                End While
            End If

            Termin_Auflistung_Pferde_zu_einem_Termin = pferdetext
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termineinfo - Termin_Auflistung_Pferde_zu_einem_Termin", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    Public Function Termin_Auflistung_Pferde_zu_einem_Ausbildungstermin(ByVal ID_T As Integer) As String
        ' Same listing as Termin_Auflistung_Pferde_zu_einem_Termin, but the join uses
        ' Kontakt_Termine.ID_Pferd, so the Kontakt rows listed are those stored as the horse of an
        ' assignment rather than as its contact. Status 2 is still required.
        DBconnect()
        Dim hasrows As Boolean
        Dim c As Integer = 1
        Dim pferdetext As String
        Dim SQLString As String = "SELECT Termine.ID_Termine, Kontakt.ID_Kontakt, Kontakt.Namen AS Name, Kontakt.Status, Kontakt.Firma1 FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Pferd JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where Termine.ID_Termine = '" & ID_T & "' order by Kontakt.Namen;"

        Dim count As Integer = 0
        Dim k As String
        Dim n As String
        Dim n1() As String
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = SQLString
            reader = cmd.ExecuteReader()

            hasrows = reader.hasrows
            If hasrows Then
                While reader.read
                    k = reader.item("Status")

                    If k = 2 Then
                        If pferdetext = String.Empty Then
                            n1 = reader.item("Name").Split("-"c)
                            n = n1(0)
                            pferdetext = n & " - " & reader.item("Firma1")
                        Else
                            n1 = reader.item("Name").Split("-"c)
                            n = n1(0)
                            pferdetext = pferdetext & vbLf & n & " - " & reader.item("Firma1")
                        End If
                        count = count + 1
                    End If
                End While
            End If

            Termin_Auflistung_Pferde_zu_einem_Ausbildungstermin = pferdetext
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termineinfo - Termin_Auflistung_Pferde_zu_einem_Termin", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    Public Function Termin_Auflistung_Pferde_zu_einem_Besamungstermin(ByVal ID_T As Integer) As String
        ' Builds one text from the rows of appointment ID_T: the mare line, a line feed, "am" with
        ' the appointment date, "mit" and the stallion line. Strasse decides the role of each row:
        ' 0 fills hengsname, 1 fills stutenname, any other value leaves both unchanged.
        DBconnect()
        Dim hasrows As Boolean
        Dim c As Integer = 1
        Dim stutenname As String
        Dim hengsname As String
        Dim text As String
        Dim SQLString As String = "SELECT Termine.ID_Termine, Termine.Datum, Kontakt.ID_Kontakt, Kontakt.Namen AS Name, Kontakt.Status, Kontakt.Firma1, Kontakt.Strasse FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where Termine.ID_Termine = '" & ID_T & "' order by Kontakt.Namen;"

        Dim datum As String
        Dim count As Integer = 0
        Dim status As String
        Dim strasse As String
        Dim n As Object
        Dim parts() As String
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = SQLString
            reader = cmd.ExecuteReader()

            hasrows = reader.hasrows
            If hasrows Then
                While reader.read
                    status = reader.item("Status")
                    ' Status, Strasse and Datum are assigned to Strings, so a NULL in any of them
                    ' throws and the Catch shows the message.
                    strasse = reader.item("Strasse")
                    datum = reader.item("Datum")
                    Select Case strasse
                        Case 0
                            parts = reader.item("Name").Split("-"c)
                            n = parts(0)
                            hengsname = n & " - " & reader.item("Firma1")
                        Case 1
                            parts = reader.item("Name").Split("-"c)
                            n = parts(0)
                            stutenname = n & " - " & reader.item("Firma1")
                    End Select

                    If status = 2 Then
                        ' text is rebuilt on each Status-2 row from the names seen so far, and
                        ' rows arrive in Namen order, so the last such row decides the result.
                        ' With the stallion row first and the mare row second, both Status 2, the
                        ' first pass gives a text with an empty mare part and the second gives the
                        ' full text. Without any Status-2 row, Nothing is returned.
                        text = stutenname & vbLf & "am " & datum & " mit " & hengsname
                        count = count + 1
                    End If
                End While
            End If

            Termin_Auflistung_Pferde_zu_einem_Besamungstermin = text
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termineinfo - Termin_Auflistung_Pferde_zu_einem_Besamungsterminermin", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    Public Function Termin_Auflistung_Kontakte_zu_einem_Termin(ByVal ID_T As Integer) As String
        ' Lists the contacts of appointment ID_T with a Status of at most 1 as full Namen, two
        ' blanks and Firma1, one per line in Namen order. Ctext starts as String.Empty, so no
        ' match returns an empty string, while a failure before the assignment returns Nothing.
        DBconnect()
        Dim hasrows As Boolean
        Dim c As Integer = 1
        Dim Ctext As String = String.Empty
        Dim SQLString As String = "SELECT Termine.ID_Termine, Kontakt.ID_Kontakt, Kontakt.Namen AS Name, Kontakt.Status, Kontakt.Firma1 FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where Termine.ID_Termine = '" & ID_T & "' order by Kontakt.Namen;"

        Dim count As Integer = 0
        Dim s As String
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = SQLString
            reader = cmd.ExecuteReader()

            hasrows = reader.hasrows
            If hasrows Then
                While reader.read
                    s = reader.item("Status")

                    ' s is text compared with 1 as a number, so "0" and "1" pass and "2" or "3" do
                    ' not.
                    If s <= 1 Then
                        If Ctext = String.Empty Then
                            Ctext = reader.item("Name") & "  " & reader.item("Firma1")
                        Else
                            Ctext = Ctext & vbLf & reader.item("Name") & "  " & reader.item("Firma1")
                        End If
                        count = count + 1
                    End If
                End While
            End If

            Termin_Auflistung_Kontakte_zu_einem_Termin = Ctext
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termineinfo - Termin_Auflistung_Pferde_zu_einem_Termin", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    '############################### Auflistung Kontakte Termin ##############################
    Public Function Termin_Anzahl_Kontakte_zu_einem_Termin(ByVal ID_T As Integer) As Integer
        ' Counts the contact rows joined to appointment ID_T, whatever their Status. Assignments
        ' whose ID_Kontakt has no Kontakt row are not counted, since the JOIN drops them. A
        ' failure before the result is set returns 0, the Integer default.
        DBconnect()
        Dim hasrows As Boolean
        Dim SQLString As String = "SELECT Termine.ID_Termine, Kontakt.ID_Kontakt, Kontakt.Namen AS Name, Kontakt.Status, Kontakt.Firma1 FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where Termine.ID_Termine = '" & ID_T & "' order by Kontakt.Namen;"

        Dim count As Integer = 0
        Dim erg As String
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = SQLString
            reader = cmd.ExecuteReader()

            hasrows = reader.hasrows
            If hasrows Then
                While reader.read
                    count = count + 1
                End While
            End If
            ' erg is a String, so the count passes through text and is converted back to Integer
            ' when assigned to the function name.
            erg = count

            Termin_Anzahl_Kontakte_zu_einem_Termin = erg
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termineinfo - Termin_Anzahl_Kontakte_zu_einem_Termin", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function
    '############################### Serientermin erstellen ##############################
    Public Function Erstelle_Serie_Kontakte(ByVal ID As Integer)
        ' Copies the contact assignments of appointment ID to each later appointment of its
        ' series, where later means the same Root and a higher ID_Termine. What is inserted
        ' depends on the Terminart of the target and the status of each contact. Counts, roots and
        ' Terminart come through TI, a separate TerminInfo, so those calls run on its own fields
        ' and leave this instance's connection alone.
        DBconnect()
        Dim TI As New TerminInfo
        Dim KI As New KontaktInfo
        ' Termin_Anzahl_Serie_erstellt returns the series size minus one and VB array bounds are
        ' inclusive, so Serientermine gets one slot per appointment with this Root: four members
        ' give Counter_Termine 3 and slots 0 to 3. The later-appointment query returns no more
        ' rows than that while the data is unchanged, and this array is never grown.
        Dim Counter_Termine As Integer = TI.Termin_Anzahl_Serie_erstellt(TI.Termin_Serie_Get_Root(ID))
        Dim Serientermine(Counter_Termine) As String
        ' Sized as the joined contact count plus one; the read below grows it with ReDim Preserve
        ' when Kontakt_Termine holds more rows, since that query has no JOIN to Kontakt.
        Dim Kontakte(TI.Termin_Anzahl_Kontakte_zu_einem_Termin(ID)) As String
        Dim SQLString As String
        Dim count As Integer = 0
        Dim counter As Integer = 0
        Dim hasrows As Boolean
        Dim RythmusID As Integer
        Dim KontaktStatus As Integer
        Dim PferdID As Integer
        Dim TerminKontakte As String
        Dim Kontaktestring As String
        Dim Root As Integer
        Root = TI.Termin_Serie_Get_Root(ID)
        ' These two reads are outside any Try, so a failure here reaches the caller instead of a
        ' message box.
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        conn.open()
        cmd.CommandText = "SELECT ID_Kontakt from Kontakt_Termine where ID_Termine = '" & ID & "'"
        reader = cmd.ExecuteReader()
        hasrows = reader.hasrows
        If hasrows Then
            While reader.read
                TerminKontakte = reader.item("ID_Kontakt")
                If count > UBound(Kontakte) Then ReDim Preserve Kontakte(count)
                Kontakte(count) = TerminKontakte
                count = count + 1
            End While
        End If
        reader.close()

        ' Later is decided by ID_Termine, not by date: every member of the series with a higher ID
        ' than the source.
        cmd.CommandText = "SELECT ID_Termine from Termine where Root = '" & Root & "' and ID_Termine > '" & ID & "'"
        reader = cmd.ExecuteReader()
        hasrows = reader.hasrows
        If hasrows Then
            While reader.read
                Kontaktestring = reader.item("ID_Termine")
                Serientermine(counter) = Kontaktestring
                counter = counter + 1
            End While
        End If
        reader.close()

        Try
            Dim c1 As Integer = 0
            Dim c2 As Integer = 0
            If counter = 0 Then

            Else
                ' Outer loop over target appointments, inner loop over the copied contacts; two
                ' later appointments and three contacts give six passes, each inserting at most
                ' one row. c2 is reset after each inner loop so every target sees all contacts.
                While c1 <= counter - 1
                    Kontaktestring = Serientermine(c1)
                    ' RythmusID holds the Terminart of the target appointment, which selects the
                    ' insert below.
                    RythmusID = TI.Terminart_Int(Kontaktestring)
                    While c2 <= count - 1
                        TerminKontakte = Kontakte(c2)
                        ' The lookup below refills conn, so the open one is closed first.
                        conn.close()
                        ' The horse is read from this contact's assignment on the series root, not
                        ' on ID, so for Terminart 11 the root's horse is copied. The call runs
                        ' DBconnect, then sets up and closes the new conn, which is why conn.open
                        ' below needs no ConnectionString.
                        PferdID = Termin_Ausbildung_Get_ID_Pferd(Root, TerminKontakte)
                        KontaktStatus = KI.Get_Kontakt_Status(TerminKontakte)
                        ' Terminart 8 and 11 accept only contacts with status 0 or 1 and also
                        ' write ID_Pferd and ID_RK, 8 with horse 0 and 11 with the root's horse;
                        ' the other listed types accept status 0 to 3 and write only the two IDs.
                        ' A Terminart outside these lists, or a status outside its case, inserts
                        ' nothing for that pair.
                        Select Case RythmusID
                            Case 0, 1, 2, 3, 4, 5, 6, 7, 9, 10, 12, 13 '+ Phantomtermin: ohne Stute, ohne Hengst
                                Select Case KontaktStatus
                                    Case 0, 1, 2, 3
                                        ' conn stays open after the insert until the close at the
                                        ' top of the next pass or the close after the loop.
                                        conn.open()
                                        cmd.CommandText = "insert into Kontakt_Termine (ID_Termine,ID_Kontakt) values('" & Kontaktestring & "','" & TerminKontakte & "')"
                                        cmd.ExecuteNonQuery()
                                End Select
                            Case 8
                                Select Case KontaktStatus                                    '-- Verleihtermin: mit Verleihpferd 
                                    Case 0, 1
                                        conn.open()
                                        cmd.CommandText = "insert into Kontakt_Termine (ID_Termine,ID_Kontakt,ID_Pferd,ID_RK) values('" & Kontaktestring & "','" & TerminKontakte & "','0','0')"
                                        cmd.ExecuteNonQuery()
                                End Select
                            Case 11
                                Select Case KontaktStatus                                    '-- Verleihtermin: mit Verleihpferd
                                    Case 0, 1

                                        conn.open()
                                        cmd.CommandText = "insert into Kontakt_Termine (ID_Termine,ID_Kontakt,ID_Pferd,ID_RK) values('" & Kontaktestring & "','" & TerminKontakte & "','" & PferdID & "','0')"
                                        cmd.ExecuteNonQuery()
                                End Select
                        End Select
                        c2 = c2 + 1
                    End While
                    c2 = 0
                    c1 = c1 + 1
                End While
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Funktion Erstelle_Serie_Kontakte - Ausführung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.close()
            conn.Close()
        End Try
        ' Closes whichever conn object the fields hold at this point, the one opened by the last
        ' insert.
        conn.Close()
    End Function
    Public Function Kopiere_Termin_Kontakte(ByVal ID_Quelle As Integer, ByVal ID_Ziel As Integer)
        ' Copies the contact assignments of ID_Quelle onto ID_Ziel, choosing the columns by the
        ' Terminart of the source rather than the target. The rules follow
        ' Erstelle_Serie_Kontakte, except that the horse comes from the source appointment itself
        ' and, for Terminart 11, may be replaced as described below.
        DBconnect()
        Dim TI As New TerminInfo
        Dim KI As New KontaktInfo
        Dim PI As New PferdeInfo
        Dim Kontakte(TI.Termin_Anzahl_Kontakte_zu_einem_Termin(ID_Quelle)) As String
        Dim SQLString As String
        Dim count As Integer = 0
        Dim counter As Integer = 0
        Dim hasrows As Boolean
        Dim TerminID_Quelle As Integer = TI.Terminart_Int(ID_Quelle)
        Dim KontaktStatus As Integer
        Dim PferdID As Integer
        Dim TerminKontakte As String
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        ' conn is opened outside the Try, so an error while opening reaches the caller.
        conn.open()


        Try
            ' If this read fails, count keeps the rows read so far and the copy loop below still
            ' runs for them.
            cmd.CommandText = "SELECT ID_Kontakt from Kontakt_Termine where ID_Termine = '" & ID_Quelle & "'"
            reader = cmd.ExecuteReader()
            hasrows = reader.hasrows
            If hasrows Then
                While reader.read
                    TerminKontakte = reader.item("ID_Kontakt")
                    If count > UBound(Kontakte) Then ReDim Preserve Kontakte(count)
                    Kontakte(count) = TerminKontakte
                    count = count + 1
                End While
            End If
            reader.close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Funktion Kopiere_Termin_Kontakte - Lesen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.close()
            conn.close()
        End Try

        Try
            Dim c2 As Integer = 0
            While c2 <= count - 1
                TerminKontakte = Kontakte(c2)
                KontaktStatus = KI.Get_Kontakt_Status(TerminKontakte)
                ' The lookup below refills conn, so the open one is closed first.
                conn.close()
                PferdID = Termin_Ausbildung_Get_ID_Pferd(ID_Quelle, TerminKontakte)
                Select Case TerminID_Quelle
                    Case 0, 1, 2, 3, 4, 5, 6, 7, 9, 10, 12, 13 '+ Phantomtermin: ohne Stute, ohne Hengst
                        ' Here conn opens before the status check, so a contact with a status
                        ' outside 0 to 3 leaves conn open without inserting; the close at the
                        ' start of the next pass or after the loop ends it.
                        conn.open()
                        Select Case KontaktStatus
                            Case 0, 1, 2, 3
                                cmd.CommandText = "insert into Kontakt_Termine (ID_Termine,ID_Kontakt) values('" & (ID_Ziel) & "','" & (TerminKontakte) & "')"
                                cmd.ExecuteNonQuery()
                        End Select
                    Case 8                                      '-- Verleihtermin: mit Verleihpferd 
                        Select Case KontaktStatus
                            Case 0, 1
                                conn.open()
                                If KI.Get_Kontakt_Abrechnung_ID(TerminKontakte) = 0 Then
                                End If
                                cmd.CommandText = "insert into Kontakt_Termine (ID_Termine,ID_Kontakt,ID_Pferd,ID_RK) values('" & (ID_Ziel) & "','" & (TerminKontakte) & "','0','0')"
                                cmd.ExecuteNonQuery()
                        End Select
                    Case 11                                     '-- Verleihtermin: mit Verleihpferd
                        Select Case KontaktStatus
                            Case 0, 1
                                conn.open()
                                ' When Get_Pferd_Abrechnung_ID returns more than 0 for the source
                                ' horse, the copied row is written with contact 0 and horse 0
                                ' instead of the source's IDs; otherwise both IDs are copied
                                ' unchanged.
                                If PI.Get_Pferd_Abrechnung_ID(PferdID) > 0 Then
                                    TerminKontakte = 0
                                    PferdID = 0
                                End If

                                cmd.CommandText = "insert into Kontakt_Termine (ID_Termine,ID_Kontakt,ID_Pferd,ID_RK) values('" & (ID_Ziel) & "','" & (TerminKontakte) & "','" & (PferdID) & "','0')"
                                cmd.ExecuteNonQuery()
                        End Select
                End Select
                c2 = c2 + 1
            End While
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Funktion Kopiere_Termin_Kontakte - Ausführung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.close()
            conn.Close()
        End Try
        conn.Close()
    End Function
    '############################### Termin - auf freie Kontakte überprüfen ##############################
    Public Function Termin_Is_Free(ByVal Start_Datum As String, ByVal Ende_Datum As String, ByVal Start_Zeit As String, ByVal Ende_Zeit As String, ByVal ID_K As Integer, ByVal Beritt As Boolean) As Boolean
        ' Returns True when contact ID_K, or with Beritt the ID stored in ID_Pferd, has no
        ' appointment overlapping the given dates and times, and False as soon as one row overlaps
        ' or an outer error occurs.
        DBconnect()
        ' The comparison with Nothing is also true for an empty string, so both become midnight.
        If Start_Zeit = Nothing Then
            Start_Zeit = "00:00"
        End If
        Dim chars As Char()
        ' These lines run outside any Try: a Start_Zeit shorter than five characters, such as
        ' "9:00", fails at chars(4), and one whose first five characters are not two-digit hours,
        ' a colon and minutes fails in ParseExact; both exceptions reach the caller.
        chars = Start_Zeit.ToCharArray()
        Dim zahl As String
        zahl = chars(4)
        ' The first five characters are read as hours and minutes, so "10:59" becomes "11:00";
        ' anything after them is kept.
        Start_Zeit = DateTime.ParseExact(New String(chars, 0, 5), "HH\:mm", Nothing).AddMinutes(1).ToString("HH\:mm") & New String(chars, 5, chars.Length - 5)
        ' A start of "23:59" wraps to "00:00", because AddMinutes moves to the next day and the
        ' format drops the date; the string comparisons below then treat it as the earliest time.
        Dim result As Boolean
        Dim hasRows2 As Boolean
        Dim ctext As String
        Try
            ' The WHERE clause uses the timestamps of Start_Datum and Ende_Datum. The query
            ' therefore returns appointments whose UNIXTime to UNIXTimeEnde span includes either
            ' instant or that start between them. Both times matter only in the text check below.
            Dim SQLString As String
            ' With Beritt the ID is matched against Kontakt_Termine.ID_Pferd, otherwise against
            ' Kontakt.ID_Kontakt; the two queries are otherwise identical.
            If Beritt Then
                SQLString = "SELECT Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.DatumEnde,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where (Kontakt_Termine.ID_Pferd = '" & ID_K & "') and ((UNIXTimeEnde >= '" & GetTimestamp(Start_Datum) & "' and UNIXTime <= '" & GetTimestamp(Start_Datum) & "' or UNIXTime between '" & GetTimestamp(Start_Datum) & "' and '" & GetTimestamp(Ende_Datum) & "') or (UNIXTimeEnde >= '" & GetTimestamp(Ende_Datum) & "' and UNIXTime <= '" & GetTimestamp(Ende_Datum) & "' or UNIXTime between '" & GetTimestamp(Start_Datum) & "' and '" & GetTimestamp(Ende_Datum) & "')) order by UNIXTime,Zeit asc;"
            Else
                SQLString = "SELECT Termine.ID_Termine,Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.DatumEnde,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where (Kontakt.ID_Kontakt = '" & ID_K & "') and ((UNIXTimeEnde >= '" & GetTimestamp(Start_Datum) & "' and UNIXTime <= '" & GetTimestamp(Start_Datum) & "' or UNIXTime between '" & GetTimestamp(Start_Datum) & "' and '" & GetTimestamp(Ende_Datum) & "') or (UNIXTimeEnde >= '" & GetTimestamp(Ende_Datum) & "' and UNIXTime <= '" & GetTimestamp(Ende_Datum) & "' or UNIXTime between '" & GetTimestamp(Start_Datum) & "' and '" & GetTimestamp(Ende_Datum) & "')) order by UNIXTime,Zeit asc;"
            End If

            Dim count As Integer = 0
            Try
                Dim datum1 As String
                Dim datum2 As String
                Dim zeit1 As String
                Dim zeit2 As String

                conn.ConnectionString = DatenbankString
                cmd.Connection = conn
                conn.open()
                cmd.CommandText = SQLString
                reader = cmd.ExecuteReader()
                hasRows2 = reader.hasrows
                If hasRows2 Then
                    ' The first row that conflicts sets result False and ends the loop.
                    While reader.read
                        ' The four columns go into Strings, so a NULL throws into the inner Catch.
                        ' CDate below parses them and Start_Datum and Ende_Datum by the current
                        ' culture, and text it cannot read throws there as well.
                        datum1 = reader.item("Datum")
                        datum2 = reader.item("DatumEnde")
                        zeit1 = reader.item("Zeit")
                        zeit2 = reader.item("ZeitEnde")

                        ' Dates are compared as dates, but times as strings, so their order is by
                        ' characters, not by clock: "9:00" sorts after "10:00" unless times carry a
                        ' leading zero. And binds tighter than Or, so each line holds three
                        ' alternative tests.
                        If CDate(datum1) >= CDate(Start_Datum) And CDate(datum2) <= CDate(Ende_Datum) Or CDate(datum1) <= CDate(Start_Datum) And CDate(datum2) >= CDate(Ende_Datum) Or CDate(datum1) <= CDate(Ende_Datum) And CDate(datum2) >= CDate(Ende_Datum) Then
                            ' Example: an existing appointment from 10:00 to 12:00 on the
                            ' requested day, against a request for 10:30 to 11:00 (Start_Zeit now
                            ' "10:31"), passes the second test, "10:00" <= "10:31" and "12:00" >=
                            ' "11:00", so the slot is reported as taken.
                            If zeit1 >= Start_Zeit And zeit2 <= Ende_Zeit Or zeit1 <= Start_Zeit And zeit2 >= Ende_Zeit Or zeit1 <= Ende_Zeit And zeit2 >= Ende_Zeit Then
                                result = False
                                Exit While
                            Else
                                result = True
                            End If
                        Else
                            result = True
                        End If
                    End While
                Else
                    result = True
                End If
                reader.close()
            Catch ex As Exception
                ' After a query failure result keeps its last value: False if no row was checked
                ' yet, True if earlier rows were checked free.
                MessageBox.Show(ex.Message, "Fehler: Klasse Termineinfo - Termin_Is_Free", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                reader.close()
                conn.close()
            Finally
                conn.close()
            End Try
        Catch ex As Exception
            ' Any other error, such as one while building the query, reports the slot as taken.
            result = False
        End Try
        Return result
    End Function
    '############################### Serientermin/ Verleihtermin/ Pferdetermin ##############################
    Public Function Termin_Serie(ByVal ID As Integer) As Boolean
        ' True when appointment ID has a nonzero Root, that is, belongs to a series.
        DBconnect()
        Dim c As String
        Dim hasrows As Boolean
        Dim SQLString As String
        SQLString = "SELECT Root from Termine where ID_Termine = '" & ID & "'"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = SQLString
            reader = cmd.ExecuteReader()
            hasrows = reader.hasrows
            If hasrows Then
                While reader.read
                    c = reader.item("Root")
                End While
            End If
            reader.close()
        Catch ex As Exception
            c = 0
            reader.close()
            conn.close()
        Finally
            conn.close()
        End Try
        ' c is text compared with 0 as a number. With no row c stays Nothing, which compares as 0,
        ' and a NULL Root or any other error sets c to 0 in the Catch without a message, so all of
        ' these give False.
        If c <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Termin_Serie_erstellt(ByVal ID As Integer) As Boolean
        ' Counts the appointments whose Root is ID and reports True for more than one. A root
        ' whose Root holds its own ID, as Set_Termin_Root writes it, is one of them, so a root
        ' with two followers gives 3 and True, while a root alone gives 1 and False.
        DBconnect()
        Dim c As Integer
        Dim hasrows As Boolean
        Dim SQLString As String
        Dim counter As Integer = 0
        SQLString = "SELECT ID_Termine from Termine where Root = '" & ID & "'"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = SQLString
            reader = cmd.ExecuteReader()
            hasrows = reader.hasrows
            If hasrows Then
                While reader.read
                    c = reader.item("ID_Termine")
                    counter = counter + 1
                End While
            End If
            reader.close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termineinfo - Termin_Serie_erstellt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.close()
            conn.close()
        Finally
            conn.close()
        End Try
        If counter > 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Termin_Serie_Info(ByVal ID As Integer) As String
        ' Builds a one-line description of a series from its root row, the row whose Root and
        ' ID_Termine both equal ID; an ID that is not a root finds no row and gets plain "Serie".
        DBconnect()
        Dim sequel_id As Integer
        Dim hasrows As Boolean
        Dim rhythmus As String
        Dim anzahl As String
        Dim anzahltermine As String
        Dim enddatum As String
        Dim sequel_root As String

        Dim counter As Integer = 0
        Dim kopfdaten As String
        Dim SQLString As String
        SQLString = "SELECT ID_Termine,S_Rythmus,S_Anzahl,S_Anzahl_Termine,S_Enddatum,Root  from Termine where (Root = '" & ID & "' and ID_Termine = '" & ID & "');"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = SQLString
            reader = cmd.ExecuteReader()
            hasrows = reader.hasrows
            If hasrows Then
                While reader.read
                    sequel_id = reader.item("ID_Termine")
                    rhythmus = reader.item("S_Rythmus")
                    anzahl = reader.item("S_Anzahl")
                    anzahltermine = reader.item("S_Anzahl_Termine")
                    ' All six columns go into typed variables, so a NULL in any of them,
                    ' S_Enddatum included, throws; the Catch shows the message and Nothing is
                    ' returned.
                    enddatum = reader.item("S_Enddatum")
                    sequel_root = reader.item("Root")


                    ' S_Rythmus 0 to 3 picks day, week, month or year. An S_Anzahl of 1 gives the
                    ' adverb with a blank count, any other count gives "Alle n" with the plural.
                    ' Other S_Rythmus values stay as their number.
                    Select Case rhythmus
                        Case 0
                            If anzahl = 1 Then
                                anzahl = " "
                                rhythmus = "Täglich"
                            Else
                                rhythmus = "Tage"
                                anzahl = "Alle " & anzahl
                            End If
                        Case 1
                            If anzahl = 1 Then
                                anzahl = " "
                                rhythmus = "Wöchentlich"
                            Else
                                rhythmus = "Wochen"
                                anzahl = "Alle " & anzahl
                            End If
                        Case 2
                            If anzahl = 1 Then
                                anzahl = " "
                                rhythmus = "Monatlich"
                            Else
                                rhythmus = "Monate"
                                anzahl = "Alle " & anzahl
                            End If
                        Case 3
                            If anzahl = 1 Then
                                anzahl = " "
                                rhythmus = "Jährlich"
                            Else
                                rhythmus = "Jahre"
                                anzahl = "Alle " & anzahl
                            End If
                    End Select

                    ' 100000000 produces "ohne Enddatum" and 1000000 the end date from S_Enddatum;
                    ' any other value is written as a count of appointments.
                    Select Case anzahltermine
                        Case 100000000
                            anzahltermine = "ohne Enddatum"
                        Case 1000000
                            anzahltermine = " endet am " & enddatum
                        Case Else
                            anzahltermine = " endet nach " & anzahltermine & " Termien "
                    End Select
                End While
                ' S_Rythmus 1, S_Anzahl 2 and S_Anzahl_Termine 5 give "Serie Alle 2 Wochen,  endet
                ' nach 5 Termien " with two blanks after the comma, since that part starts with
                ' one; S_Rythmus 0, S_Anzahl 1 and 100000000 give "Serie", three blanks, then
                ' "Täglich, ohne Enddatum".
                kopfdaten = "Serie " & anzahl & " " & rhythmus & ", " & anzahltermine
            Else
                kopfdaten = "Serie"
            End If
            reader.close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termineinfo - Termin_Serie_Info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.close()
            conn.close()
        Finally
            conn.Close()
        End Try
        Return kopfdaten
    End Function

    Public Function Termin_Anzahl_Serie_erstellt(ByVal ID As Integer) As Integer
        ' Returns the number of appointments with Root ID minus one: a root with three followers
        ' gives 3, and no match gives -1, which makes the Serientermine declaration in
        ' Erstelle_Serie_Kontakte an empty array. After an error, the rows counted so far minus
        ' one are returned.
        DBconnect()
        Dim c As Integer
        Dim hasrows As Boolean
        Dim SQLString As String
        Dim counter As Integer = 0
        SQLString = "SELECT ID_Termine from Termine where Root = '" & ID & "'"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = SQLString
            reader = cmd.ExecuteReader()
            hasrows = reader.hasrows
            If hasrows Then
                While reader.read
                    c = reader.item("ID_Termine")
                    counter = counter + 1
                End While
            End If
            reader.close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termineinfo - Anzahl_Serie_erstellt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.close()
            conn.close()
        Finally
            conn.close()
        End Try
        Dim ende As Integer = counter - 1
        Return ende
    End Function

    Public Function Set_Termin_Root(ByVal terminid As String)
        ' Writes terminid into Root of its own row, which makes that appointment the root of a
        ' series; Termin_Serie_Info later finds it by Root = ID and ID_Termine = ID.
        DBconnect()
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = "Update Termine set Root =  @Root WHERE ID_Termine = @ID_Termine ;"
            cmd.Parameters.Clear()
            AddParameter(cmd, "@Root", terminid)
            AddParameter(cmd, "@ID_Termine", terminid)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: TerminInfo: Set_Termin_Root", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.close()
        End Try
    End Function
    '##############################################################################
    '###########################    Root des Termines   ###########################
    '##############################################################################
    Public Function Termin_Serie_Get_Root(ByVal ID As Integer) As Integer
        ' Returns the Root of appointment ID, 0 when no row matches. A NULL Root cannot become an
        ' Integer, so it raises the message and the method returns the 0 that c starts with.
        DBconnect()
        Dim c As Integer
        Dim hasrows As Boolean
        Dim SQLString As String
        Dim counter As Integer = 0
        SQLString = "SELECT Root from Termine where ID_Termine = '" & ID & "'"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = SQLString
            reader = cmd.ExecuteReader()
            hasrows = reader.hasrows
            If hasrows Then
                While reader.read
                    c = reader.item("Root")
                End While
            Else
                c = 0
            End If
            reader.close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termineinfo - Termin_Serie_Get_Root", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.close()
            conn.close()
        Finally
            conn.close()
        End Try
        Return c
    End Function
    '###################################################################
    '######################    ID Pferd des Termin   ###################
    '###################################################################
    Public Function Termin_Ausbildung_Get_ID_Pferd(ByVal ID As Integer, ByVal Kontakt As Integer) As Integer
        ' Returns ID_Pferd of the assignment of contact Kontakt to appointment ID, the last one if
        ' several match, and 0 when none exists. Errors, including a NULL ID_Pferd on the first
        ' row, are swallowed without a message and leave 0. Its DBconnect call replaces this
        ' instance's fields, which the copy methods of this class take into account.
        DBconnect()
        Dim c As Integer
        Dim hasrows As Boolean
        Dim SQLString As String
        Dim counter As Integer = 0
        SQLString = "SELECT Root from Termine where ID_Termine = '" & ID & "'"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = "SELECT ID_Pferd from Kontakt_Termine where ID_Termine = '" & ID & "' and ID_Kontakt = '" & Kontakt & "'"
            reader = cmd.ExecuteReader()
            hasrows = reader.hasrows
            If hasrows Then
                While reader.read
                    c = reader.item("ID_Pferd")
                End While
            Else
                c = 0
            End If
            reader.close()
        Catch ex As Exception
            reader.close()
            conn.close()
        Finally
            conn.close()
        End Try

        Return c
    End Function

    ''' <summary>
    ''' Finds the appointments of contact ID from Datum on and removes the contact's assignments.
    ''' Returns False only when none is found; errors are shown and still end in True.
    ''' </summary>
    Public Function Termin_Loesche_Zuweisungen_Kontakt(ByVal ID As Integer, ByVal Datum As DateTime) As Boolean
        DBconnect()
        Dim hasrows As Boolean
        Dim count As Integer = 0
        ' Datum goes into the query as its timestamp from GetTimestamp.
        Dim SQLString As String = "SELECT Termine.ID_Termine, Kontakt.ID_Kontakt, Termine.UNIXTime FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where Termine.UNIXTime >= '" & GetTimestamp(Datum) & "' and  Kontakt.ID_Kontakt = '" & ID & "' order by Kontakt.Namen;"
        Dim count2 As Integer = 0
        Dim Ctext1() As String
        Try
            Try
                conn.ConnectionString = DatenbankString
                cmd.Connection = conn
                conn.open()
                cmd.CommandText = SQLString
                reader = cmd.ExecuteReader()
                hasrows = reader.hasrows

                If hasrows Then
                    ' This first pass only counts, to size Ctext1; the same query runs again below
                    ' to fill it.
                    While reader.read
                        count = count + 1
                    End While
                Else
                    count = 0
                    ' Returning inside the Try still runs the outer Finally, so conn is closed on
                    ' this path.
                    Return False
                End If
                reader.close()
                conn.close()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler: Klasse Termin - Loesche_Zuweisung_Kontakt 1", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
            ' Ctext1 gets exactly count slots, 0 to count-1; should the second pass find more rows
            ' than the first, the index error is reported as message 2 and the deletes below run
            ' for the IDs already stored.
            ReDim Ctext1(count - 1)
            count = 0
            Try
                conn.ConnectionString = DatenbankString
                ' cmd is still bound to this conn object, as no DBconnect ran in between, so only
                ' the connection string is set again before reopening.
                conn.Open()
                cmd.CommandText = SQLString
                reader = cmd.ExecuteReader()

                hasrows = reader.hasrows
                If hasrows Then
                    While reader.read
                        Ctext1(count) = reader.item("ID_Termine")
                        count = count + 1
                    End While
                Else
                    count = 0
                End If

                reader.close()
                conn.close()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler: Klasse Termin - Loesche_Zuweisung_Kontakt 2", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            ' This part runs under the outer Try only: a failure opening conn or in a delete shows
            ' the last message and stops the remaining deletes, and True is still returned.
            conn.ConnectionString = DatenbankString
            conn.Open()
            While count2 <= count - 1
                ' Only the assignments of contact ID are deleted; other contacts stay on the
                ' appointment. An appointment listed twice is deleted twice; the second delete
                ' finds nothing.
                cmd.CommandText = "delete from Kontakt_Termine where ID_Termine = '" & Ctext1(count2) & "' and ID_Kontakt = @ID_Kontakt"
                cmd.Parameters.Clear()
                AddParameter(cmd, "@ID_Kontakt", ID)
                cmd.ExecuteNonQuery()
                count2 = count2 + 1
            End While

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termin - Loesche_Zuweisung_Kontakt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.close()
            conn.close()
        Finally
            conn.close()
        End Try
        Return True
    End Function
    '###################################################################
    '############################    Termin Zuweisungen löschen  #######
    '###################################################################
    Public Function Termin_Loesche_Zuweisungen(ByVal ID As Integer) As Boolean
        ' Deletes every Kontakt_Termine row of appointment ID and returns True whether or not the
        ' delete succeeded.
        DBconnect()
        Try
            conn.ConnectionString = DatenbankString
            conn.open()
            cmd.CommandText = "delete from Kontakt_Termine where ID_Termine = '" & ID & "'"
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termin - Lösche_Zuweisungen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            conn.close()
        Finally
            conn.close()
        End Try

        Return True
    End Function
    Public Function Erstelle_Ressource(ByVal terminid As String, ByVal ressourceid As String)
        ' Replaces the Status-3 contacts of appointment terminid with ressourceid: it collects the
        ' assigned contacts whose Status is '3', deletes their assignments and then inserts one
        ' row linking terminid to ressourceid. The insert runs even when there was nothing to
        ' delete.
        Dim hasrows As Boolean
        Dim empfaenger As Integer = 0
        DBconnect()
        Dim SQLString As String = "SELECT Termine.ID_Termine, Kontakt.ID_Kontakt, Kontakt.Namen AS Name, Kontakt.Status, Kontakt.Firma1 FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where Termine.ID_Termine = @ID_Termine and  Kontakt.Status = '3' order by Kontakt.Namen;"
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        cmd.Parameters.Clear()
        AddParameter(cmd, "@ID_Termine", terminid)
        Try
            conn.Open()
            cmd.CommandText = SQLString
            reader = cmd.ExecuteReader()

            ' Counting pass; @ID_Termine stays on cmd and serves the second run of the same query
            ' below.
            While reader.read
                empfaenger = empfaenger + 1          'empfänger einträge zählen und Array vorbereiten
            End While
            reader.close()
            conn.close()
            ' Declared with empfaenger as upper bound, so it has one slot more than the count; the
            ' last slot stays Nothing and is handed to the delete loop as well.
            Dim Ctextressource(empfaenger) As String        'Array mit empfaengeranzahl vorbereiten

            Try
                empfaenger = 0
                conn.Open()
                cmd.CommandText = SQLString
                reader = cmd.ExecuteReader()
                While reader.read
                    Ctextressource(empfaenger) = reader.item("ID_Kontakt")
                    empfaenger = empfaenger + 1
                End While
                reader.close()
                conn.close()
            Catch ex As Exception
            End Try

            Try
                ' Each delete opens and closes conn2; an error leaves the loop silently and the
                ' insert below still follows.
                For Each ressource As String In Ctextressource
                    conn2.ConnectionString = DatenbankString
                    cmd2.Connection = conn2
                    conn2.open()
                    cmd2.CommandText = "delete from Kontakt_Termine where ID_Kontakt = @ID_Kontakt and ID_Termine = @ID_Termine"
                    cmd2.Parameters.Clear()
                    AddParameter(cmd2, "@ID_Kontakt", ressource)
                    AddParameter(cmd2, "@ID_Termine", terminid)
                    cmd2.ExecuteNonQuery()
                    conn2.close()
                Next
            Catch ex As Exception
            End Try

            Try
                conn.ConnectionString = DatenbankString
                cmd.Connection = conn
                conn.open()
                ' The insert has its own Try, so its failure shows a message and the outer Finally
                ' still closes conn.
                cmd.CommandText = "insert into Kontakt_Termine (ID_Termine,ID_Kontakt) values(@ID_Termine,@ID_Kontakt)"
                cmd.Parameters.Clear()
                AddParameter(cmd, "@ID_Termine", terminid)
                AddParameter(cmd, "@ID_Kontakt", ressourceid)
                cmd.ExecuteNonQuery()
                conn.close()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler: TerminInfo: Erstelle_Ressource-neu einfügen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: TerminInfo: Erstelle_Ressource", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try

    End Function
    Public Function Erstelle_Zuweisung_kommende_Termin(ByVal ID_Tewrmin_current As String, ByVal Datum_Current As DateTime, ByVal ID_Kontakt As String, ByVal ID_Pferd As String)
        ' Assigns contact ID_Kontakt with horse ID_Pferd to every appointment of the same series
        ' that starts after Datum_Current, with ID_RK 0. Returns False when no such appointment
        ' exists; otherwise the function ends without a return value and callers get Nothing.
        DBconnect()
        Dim hasrows As Boolean
        Dim empfaenger As Integer = 0
        Dim counter As Integer = 0
        Dim TI As New TerminInfo
        Dim Root As String = TI.Termin_Serie_Get_Root(ID_Tewrmin_current)
        Dim Kontaktestring As String
        Dim SQLString As String = "SELECT Termine.ID_Termine, Termine.Root, Kontakt.ID_Kontakt, Termine.UNIXTime FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where Termine.UNIXTime >= '" & GetTimestamp(Datum_Current) & "' and  Kontakt.ID_Kontakt = '" & ID_Kontakt & "'  and  Termine.Root = '" & Root & "'order by Termine.ID_Termine;"

        ' The query run below selects series members by Root alone with UNIXTime strictly greater
        ' than the timestamp of Datum_Current, so an appointment at exactly that time is left out,
        ' unlike in Lösche_Zuweisung_kommende_Termin, which uses >=.
        SQLString = "SELECT * FROM Termine where UNIXTime > '" & GetTimestamp(Datum_Current) & "' and  Root = '" & Root & "' order by ID_Termine;"
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn


        Try
            conn.Open()
            cmd.CommandText = SQLString
            reader = cmd.ExecuteReader()
            hasrows = reader.hasrows
            If hasrows Then
                While reader.read
                    empfaenger = empfaenger + 1
                End While
            Else
                empfaenger = 0
                reader.close()
                conn.close()
                Return False
            End If
            reader.close()
            conn.close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termin - Erstelle_Zuweisung_kommende_Termin 1", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        ' Sized by the first count; the second read runs outside any Try, so a failure there
        ' reaches the caller.
        Dim Ctext(empfaenger - 1) As String
        counter = 0
        conn.Open()
        cmd.CommandText = SQLString
        reader = cmd.ExecuteReader()
        hasrows = reader.hasrows
        If hasrows Then
            While reader.read
                Kontaktestring = reader.item("ID_Termine")
                Ctext(counter) = Kontaktestring
                counter = counter + 1
            End While
        End If
        reader.close()
        conn.close()
        Try
            Dim elem As Integer = 0
            If counter = 0 Then

            Else
                conn.open()
                ' The loop runs to the first count, while counter only decides whether it runs at
                ' all; the two agree when the data does not change between the reads. Nothing here
                ' checks for an existing assignment, so a second call for the same contact
                ' attempts the same inserts again.
                While elem <= empfaenger - 1
                    cmd.CommandText = "insert into Kontakt_Termine (ID_Termine,ID_Kontakt,ID_Pferd,ID_RK) values(@ID_Termine,@ID_Kontakt,@ID_Pferd,0)"
                    cmd.Parameters.Clear()
                    AddParameter(cmd, "@ID_Termine", Ctext(elem))
                    AddParameter(cmd, "@ID_Kontakt", ID_Kontakt)
                    AddParameter(cmd, "@ID_Pferd", ID_Pferd)
                    cmd.ExecuteNonQuery()
                    elem = elem + 1
                End While
                conn.close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Erstelle_Zuweisung_kommende_Termin - Ausführung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            conn.close()
        End Try
    End Function
    Public Function Lösche_Zuweisung_kommende_Termin(ByVal ID_Tewrmin_current As String, ByVal Datum_Current As DateTime, ByVal ID_Kontakt As String)
        ' Removes contact ID_Kontakt from every appointment of the same series at or after
        ' Datum_Current. The join means only appointments that list the contact are found. Returns
        ' False when there are none; otherwise the function ends without a return value.
        DBconnect()
        Dim hasrows As Boolean
        Dim empfaenger As Integer = 0
        Dim counter As Integer = 0
        Dim TI As New TerminInfo
        Dim Root As String = TI.Termin_Serie_Get_Root(ID_Tewrmin_current)
        Dim Kontaktestring As String
        Dim SQLString As String = "SELECT Termine.ID_Termine, Termine.Root, Kontakt.ID_Kontakt, Termine.UNIXTime FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where Termine.UNIXTime >= '" & GetTimestamp(Datum_Current) & "' and  Kontakt.ID_Kontakt = @ID_Kontakt  and  Termine.Root = '" & Root & "'order by Termine.ID_Termine;"
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        ' @ID_Kontakt is added once and serves both runs of the query; it is cleared only in the
        ' delete loop.
        cmd.Parameters.Clear()
        AddParameter(cmd, "@ID_Kontakt", ID_Kontakt)
        Try
            conn.Open()
            cmd.CommandText = SQLString
            reader = cmd.ExecuteReader()
            hasrows = reader.hasrows
            If hasrows Then
                While reader.read
                    empfaenger = empfaenger + 1
                End While
            Else
                empfaenger = 0
                reader.close()
                conn.close()
                Return False
            End If
            reader.close()
            conn.close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termin - Erstelle_Zuweisung_kommende_Termin 1", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Dim Ctext(empfaenger - 1) As String
        counter = 0
        conn.Open()
        cmd.CommandText = SQLString
        reader = cmd.ExecuteReader()
        hasrows = reader.hasrows
        If hasrows Then
            While reader.read
                Kontaktestring = reader.item("ID_Termine")
                Ctext(counter) = Kontaktestring
                counter = counter + 1
            End While
        End If
        reader.close()
        conn.close()
        Try
            Dim elem As Integer = 0
            If counter = 0 Then

            Else
                conn.open()
                While elem <= empfaenger - 1
                    ' Each delete removes only this contact's row; other assignments on the
                    ' appointment stay.
                    cmd.CommandText = "delete from Kontakt_Termine where ID_Termine = @ID_Termine and ID_Kontakt = @ID_Kontakt"
                    cmd.Parameters.Clear()
                    AddParameter(cmd, "@ID_Termine", Ctext(elem))
                    AddParameter(cmd, "@ID_Kontakt", ID_Kontakt)
                    cmd.ExecuteNonQuery()
                    elem = elem + 1
                End While
                conn.close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Erstelle_Zuweisung_kommende_Termin - Ausführung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            conn.close()
        End Try
    End Function
    Public Function Termin_Zuweisung_Bemerkung(ByVal ID_T As Integer, ByVal ID_K As Integer, ByVal ID_P As Integer) As String
        ' Returns the Bemerkung of the assignment of contact ID_K to appointment ID_T; with ID_K
        ' 0, ID_P is looked up in the ID_Kontakt column instead. The result is " " when no row
        ' matches or the read fails, and the last row's value when several match; errors,
        ' including a NULL Bemerkung, are not shown.
        DBconnect()
        Dim Ctext As String = " "
        Dim QueryString As String
        Select Case ID_K
            Case 0
                QueryString = "SELECT * from Kontakt_Termine where (ID_Termine = '" & ID_T & "' and ID_Kontakt= '" & ID_P & "');"
            Case Else
                QueryString = "SELECT * from Kontakt_Termine where (ID_Termine = '" & ID_T & "' and ID_Kontakt= '" & ID_K & "');"
        End Select

        Dim PI As New PferdeInfo
        Dim counter As Integer = 0

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = QueryString
            reader = cmd.ExecuteReader
            While reader.Read
                Ctext = reader.item("Bemerkung")
            End While
            reader.Close()
        Catch ex As Exception
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try


        Return Ctext
    End Function
    Public Function Termin_ID_Pferde(ByVal ID_T As Integer) As String()
        ' Returns the ID_Pferd values of the assignments of appointment ID_T that have one, as a
        ' String array.
        DBconnect()
        Dim QueryString As String = "SELECT * from Kontakt_Termine where ID_Termine = '" & ID_T & "' and ID_Pferd is not null;"
        Dim PI As New PferdeInfo
        ' This call runs DBconnect and closes conn again, so the connection is set up only after
        ' it returns. The array gets the joined contact count plus one slots and grows when more
        ' rows come; unused slots stay Nothing: three contacts give four slots, and two horse rows
        ' fill only slots 0 and 1.
        Dim counter As Integer = Termin_Anzahl_Kontakte_zu_einem_Termin(ID_T)
        Dim Pferde(counter) As String
        Dim elem As Integer = 0

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = QueryString
            reader = cmd.ExecuteReader()
            While reader.read
                If elem > UBound(Pferde) Then ReDim Preserve Pferde(elem)
                Pferde(elem) = reader.item("ID_Pferd")
                elem += 1
            End While
            ' On a failure before this line the caller gets Nothing.
            Termin_ID_Pferde = Pferde
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Klasse Termineinfo - Termin_ID_Pferde", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
        End Try
    End Function

    Public Function Set_Terminstatus(ByVal terminid As String, ByVal statusID As Integer)
        ' Writes statusID into Status of appointment terminid; the Integer status goes into the
        ' SQL text, the ID as a parameter.
        DBconnect()
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.open()
            cmd.CommandText = "Update Termine set Status =  '" & statusID & "' WHERE ID_Termine = @ID_Termine ;"
            cmd.Parameters.Clear()
            AddParameter(cmd, "@ID_Termine", terminid)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: TerminInfo: Set_TerminStatus", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.close()
        End Try
    End Function
End Class
