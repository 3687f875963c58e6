Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Die Telefonleiste des Hauptfensters hinter der Lizenzprüfung, mit dem Stellvertreter des Softphones: ohne COM
''' scheitert hier New Phoner.CPhoner und PhonerExists sagt False, also bekommt MDI.myPhoner das Phoner.Softphone,
''' wo Anmelden (Plugin 901) das Softphone mit New CPhoner anlegt. Seine Zustandswechsel kommen im Thread des
''' Aufrufers; die Leiste zeigt sie beim nächsten Tick von Timer1 (update_text).
''' </summary>
Public Class TelefonTests

    Private Host As Form
    Private ReadOnly Softphone As New Phoner.Softphone

    Public Sub New()
        Testumgebung.Vorbereiten()
    End Sub

    Private Shared ReadOnly Property Hauptfenster As CRM.MDI
        Get
            Return Testdatenbank.Hauptfenster
        End Get
    End Property

    Private Function Starten() As Testdatenbank
        Dim DB = Testdatenbank.SQLite()
        Hauptfenster.Benutzer_ID = "1"
        ' Was MDI_Load nach der Lizenzprüfung tut (DBconnectCheck), und Anmelden mit dem Softphone
        Hauptfenster.DBconnect()
        Hauptfenster.myPhoner = Softphone
        Host = Dockbereich()
        Return DB
    End Function

    Private Sub Beenden(ByVal DB As Testdatenbank)
        Dockbereich_schliessen(Host)
        DB.Dispose()
    End Sub

    ''' <summary>Wartet, bis Timer1 den Zustandswechsel an die Leiste gegeben hat</summary>
    Private Shared Sub Leiste_aktualisiert()
        Dim Ende As Date = Date.Now.AddSeconds(10)
        Do While Hauptfenster.timerflag AndAlso Date.Now < Ende
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.False(Hauptfenster.timerflag, "Timer1 hat den Zustandswechsel nicht abgeholt")
    End Sub

    ''' <summary>Legt einen Kontakt mit Telefon und Telefon 2 an; gibt seine ID zurück</summary>
    Private Shared Function Kontakt_anlegen(ByVal Nachname As String, ByVal Telefon As String, ByVal Telefon2 As String) As Integer
        Dim Neu As New CRM.Kontakt_neu_anlegen
        Neu.Show()
        Neu.TextBox_Nachname.Text = Nachname
        Neu.TextBox_Vorname.Text = "Anna"
        Neu.TextBox_Telefon.Text = Telefon
        Neu.Button_Speichern.PerformClick()
        SQL("UPDATE Kontakt SET Telefon_2 = @p0 WHERE Nachname = @p1", Telefon2, Nachname)
        Return CInt(SQL("SELECT ID_Kontakt FROM Kontakt WHERE Nachname = @p0", Nachname))
    End Function

    <Fact>
    Public Sub Anruf_eines_Kontakts_zeigt_seinen_Namen_und_öffnet_seine_Karte()
        Dim DB = Starten()
        Try
            Dim ID As Integer = Kontakt_anlegen("Brandt", "089-1234567", "")
            ' Eine SIP-Kennung: update_text schneidet "@..." ab, macht "(" zu "0", ")" zu "-" und streicht Punkte und Leerzeichen
            Softphone.EingehenderAnruf("(89) 123.45 67@sip.example")
            Leiste_aktualisiert()

            Assert.Equal("Anruf", Hauptfenster.ToolStripLabel_Telefon_Status.Text)
            Assert.Equal("Eingehend", Hauptfenster.ToolStripLabel_Telefon_Richtung.Text)
            Assert.Equal("Annehmen", Hauptfenster.ToolStripButton_Telefon_Annehmen.Text)
            Assert.Equal("089-1234567", Hauptfenster.ToolStripTextBox_Nummer.Text)
            Assert.Equal("Brandt, Anna", Hauptfenster.ToolStripLabel_Telefon_Name.Text)
            Assert.Equal(ID, CInt(Hauptfenster.ToolStripLabel_Telefon_Name.Tag))
            Assert.True(Hauptfenster.TopMost)

            Hauptfenster.ToolStripBut_Telefon_Kontaktkarte.PerformClick()
            Application.DoEvents()
            Dim Karte = CRM.My.MyProject.Forms.Kontakt
            Assert.Same(Karte, Hauptfenster.DockPanel_Standardansicht.ActiveDocument)
            Assert.Equal(CStr(ID), Karte.TextKontaktnummer.Text)
            Assert.Equal("089-1234567", Karte.TextTelefon.Text)
        Finally
            Beenden(DB)
        End Try
    End Sub

    <Fact>
    Public Sub Annehmen_und_Auflegen_erreichen_das_Softphone_mit_der_Anrufnummer()
        Dim DB = Starten()
        Try
            ' Zwei Anrufe klingeln: Annehmen und Auflegen gelten dem letzten
            Softphone.EingehenderAnruf("111")
            Dim Anruf As Integer = Softphone.EingehenderAnruf("0761 55512")
            Leiste_aktualisiert()

            Hauptfenster.ToolStripButton_Telefon_Annehmen.PerformClick()
            Assert.Equal({Anruf}, Softphone.AngenommeneAnrufe)
            Leiste_aktualisiert()
            Assert.Equal("Verbunden", Hauptfenster.ToolStripLabel_Telefon_Status.Text)

            Hauptfenster.ToolStripButton_Telefon_Auflegen.PerformClick()
            Assert.Equal(Anruf, Softphone.AufgelegteAnrufe.First())
            Leiste_aktualisiert()
            ' Im Ruhezustand legt update_text noch einmal auf; auch das trifft den Anruf
            Assert.All(Softphone.AufgelegteAnrufe, Sub(CallID) Assert.Equal(Anruf, CallID))
            Assert.Equal("Standby", Hauptfenster.ToolStripLabel_Telefon_Status.Text)
            Assert.Equal("Wählen", Hauptfenster.ToolStripButton_Telefon_Annehmen.Text)
            Assert.False(Hauptfenster.TopMost)
        Finally
            Beenden(DB)
        End Try
    End Sub

    <Fact>
    Public Sub Wählen_von_der_Kontaktkarte_über_das_Softphone()
        Dim DB = Starten()
        Try
            Dim ID As Integer = Kontakt_anlegen("Vogt", "0761 22334", "0761 99887")
            Dim Karte = CRM.My.MyProject.Forms.Kontakt
            Karte.Show(Hauptfenster.DockPanel_Standardansicht, DockState.Document)
            Karte.id(ID)
            Karte.KontaktDetails()
            Application.DoEvents()
            Assert.True(Karte.Butt_Kontakt_Telefon.Visible)
            Assert.True(Karte.Button_Telefon2.Visible)

            Karte.Butt_Kontakt_Telefon.PerformClick()
            Assert.Equal({"0761 22334"}, Softphone.GewählteNummern)
            Assert.False(Karte.Butt_Kontakt_Telefon.Enabled)
            Assert.False(Hauptfenster.ToolStripButton_Telefon_Annehmen.Enabled)
            Leiste_aktualisiert()
            Assert.Equal("Ausgehend", Hauptfenster.ToolStripLabel_Telefon_Richtung.Text)
            Assert.Equal("Verbunden", Hauptfenster.ToolStripLabel_Telefon_Status.Text)

            Hauptfenster.ToolStripButton_Telefon_Auflegen.PerformClick()
            Assert.Equal(1, Softphone.AufgelegteAnrufe.First())
            Assert.True(Karte.Butt_Kontakt_Telefon.Enabled)
            Leiste_aktualisiert()
            Assert.Equal("Standby", Hauptfenster.ToolStripLabel_Telefon_Status.Text)

            Karte.Button_Telefon2.PerformClick()
            Assert.Equal({"0761 22334", "0761 99887"}, Softphone.GewählteNummern)
        Finally
            Beenden(DB)
        End Try
    End Sub

    <Fact>
    Public Sub Ohne_Softphone_zeigt_die_Kontaktkarte_keine_Wahlknöpfe()
        Dim DB = Starten()
        Try
            ' New Phoner.CPhoner verlangt die COM-Aktivierung, die es unter Mono nicht gibt: wie ohne installiertes
            ' Phoner legt Anmelden dann kein Softphone an
            Assert.False(CRM.IsPhoner.PhonerExists())
            Hauptfenster.myPhoner = Nothing
            Dim ID As Integer = Kontakt_anlegen("Kern", "030 777", "")
            Dim Karte = CRM.My.MyProject.Forms.Kontakt
            Karte.Show(Hauptfenster.DockPanel_Standardansicht, DockState.Document)
            Karte.id(ID)
            Karte.KontaktDetails()
            Application.DoEvents()
            Assert.False(Karte.Butt_Kontakt_Telefon.Visible)
            Assert.False(Karte.Button_Telefon2.Visible)
        Finally
            Beenden(DB)
        End Try
    End Sub

    <Fact>
    Public Sub Unbekannte_Nummer_zeigt_keinen_Kontakt()
        Dim DB = Starten()
        Try
            Kontakt_anlegen("Lorenz", "0711 4444", "")
            Softphone.EingehenderAnruf("0170 000111")
            Leiste_aktualisiert()
            Assert.Equal("Anruf", Hauptfenster.ToolStripLabel_Telefon_Status.Text)
            Assert.Equal("Anrufer unbekannt!", Hauptfenster.ToolStripLabel_Telefon_Name.Text)
            Assert.Equal(0, CInt(Hauptfenster.ToolStripLabel_Telefon_Name.Tag))
            ' Ein unbekannter Anrufer hat keine Karte
            Hauptfenster.ToolStripBut_Telefon_Kontaktkarte.PerformClick()
            Application.DoEvents()
            Assert.Empty(Hauptfenster.DockPanel_Standardansicht.Contents)

            ' Ohne Rufnummer sucht die Leiste keinen Kontakt
            Softphone.EingehenderAnruf("")
            Leiste_aktualisiert()
            Assert.Equal("Unbekannte Nummer", Hauptfenster.ToolStripTextBox_Nummer.Text)
        Finally
            Beenden(DB)
        End Try
    End Sub

End Class
