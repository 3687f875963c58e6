Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get

#If _MyType = "WindowsForms" Then
                   If Not addedHandler Then
                        SyncLock addedHandlerLockObject
                            If Not addedHandler Then
                                AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                                addedHandler = True
                            End If
                        End SyncLock
                    End If
#End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property Anzahl_Lots() As Integer
            Get
                Return CType(Me("Anzahl_Lots"),Integer)
            End Get
            Set
                Me("Anzahl_Lots") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property Anzahl_Reiter() As Integer
            Get
                Return CType(Me("Anzahl_Reiter"),Integer)
            End Get
            Set
                Me("Anzahl_Reiter") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Auswahl_Belegung() As String
            Get
                Return CType(Me("Auswahl_Belegung"),String)
            End Get
            Set
                Me("Auswahl_Belegung") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Board_Fuehrmaschine() As Boolean
            Get
                Return CType(Me("Board_Fuehrmaschine"),Boolean)
            End Get
            Set
                Me("Board_Fuehrmaschine") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Board_Schmied() As Boolean
            Get
                Return CType(Me("Board_Schmied"),Boolean)
            End Get
            Set
                Me("Board_Schmied") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Count_unread_Emails() As Integer
            Get
                Return CType(Me("Count_unread_Emails"),Integer)
            End Get
            Set
                Me("Count_unread_Emails") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("01/01/2000 00:00:00")>  _
        Public Property Datum_Rechnung_Postenfilter_von() As Date
            Get
                Return CType(Me("Datum_Rechnung_Postenfilter_von"),Date)
            End Get
            Set
                Me("Datum_Rechnung_Postenfilter_von") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property DatumsbereichWiedervorlage() As Integer
            Get
                Return CType(Me("DatumsbereichWiedervorlage"),Integer)
            End Get
            Set
                Me("DatumsbereichWiedervorlage") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property Druck_Bottom() As Integer
            Get
                Return CType(Me("Druck_Bottom"),Integer)
            End Get
            Set
                Me("Druck_Bottom") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property Druck_Left() As Integer
            Get
                Return CType(Me("Druck_Left"),Integer)
            End Get
            Set
                Me("Druck_Left") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property Druck_Right() As Integer
            Get
                Return CType(Me("Druck_Right"),Integer)
            End Get
            Set
                Me("Druck_Right") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property Druck_Top() As Integer
            Get
                Return CType(Me("Druck_Top"),Integer)
            End Get
            Set
                Me("Druck_Top") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Normal")>  _
        Public Property Fensterstatus() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("Fensterstatus"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("Fensterstatus") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property Form_Email_Lesen_Position() As Global.System.Drawing.Point
            Get
                Return CType(Me("Form_Email_Lesen_Position"),Global.System.Drawing.Point)
            End Get
            Set
                Me("Form_Email_Lesen_Position") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("800, 600")>  _
        Public Property Form_Email_Lesen_Size() As Global.System.Drawing.Size
            Get
                Return CType(Me("Form_Email_Lesen_Size"),Global.System.Drawing.Size)
            End Get
            Set
                Me("Form_Email_Lesen_Size") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property Form_Email_Neu_Position() As Global.System.Drawing.Point
            Get
                Return CType(Me("Form_Email_Neu_Position"),Global.System.Drawing.Point)
            End Get
            Set
                Me("Form_Email_Neu_Position") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("800, 600")>  _
        Public Property Form_Email_Neu_Size() As Global.System.Drawing.Size
            Get
                Return CType(Me("Form_Email_Neu_Size"),Global.System.Drawing.Size)
            End Get
            Set
                Me("Form_Email_Neu_Size") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Kontakt_Splitter() As String
            Get
                Return CType(Me("Kontakt_Splitter"),String)
            End Get
            Set
                Me("Kontakt_Splitter") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Lot_Board_Trainer() As String
            Get
                Return CType(Me("Lot_Board_Trainer"),String)
            End Get
            Set
                Me("Lot_Board_Trainer") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True;True;True;True;True;True;True;True;True;True")>  _
        Public Property Spalte_Pferdeliste() As String
            Get
                Return CType(Me("Spalte_Pferdeliste"),String)
            End Get
            Set
                Me("Spalte_Pferdeliste") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Control")>  _
        Public Property ToolstripColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("ToolstripColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("ToolstripColor") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.CRM.My.MySettings
            Get
                Return Global.CRM.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
