Imports PluginShared

''' <summary>
''' PluginContainer holds one installed plugin: its dictionary key, display name, stored DLL path,
''' the live IPlugin instance and its optional PluginInfoAttribute. PluginManager writes Key, Name
''' and Path to the config file and reads them back.
''' </summary>
Public Class PluginContainer
    Public Property Key As String = String.Empty
    Public Property Name As String = String.Empty
    Public Property Path As String = String.Empty
    Private plug As IPlugin = Nothing
    Private m_attribute As PluginInfoAttribute = Nothing
    ''' <summary>
    ''' The parameterless constructor leaves Key, Name and Path as empty strings and Plugin and
    ''' Attribute as Nothing.
    ''' </summary>
    Public Sub New()

    End Sub
    Public Property Plugin As IPlugin
        Get
            Return plug
        End Get
        Set(ByVal value As IPlugin)
            plug = value
        End Set
    End Property
    Public Property Attribute As PluginInfoAttribute
        Get
            Return m_attribute
        End Get
        Set(ByVal value As PluginInfoAttribute)
            m_attribute = value
        End Set
    End Property
    ''' <summary>
    ''' An empty or Nothing key gets a fresh GUID, so each new install gets its own folder and
    ''' dictionary key. A key read back from the config file is kept, so the same folder is found
    ''' again. Building Path reads PluginManager.Instance, so creating a container also creates the
    ''' singleton if it does not exist yet.
    ''' </summary>
    Public Sub New(key As String, name As String, pth As String, ByVal p As IPlugin, pa As PluginInfoAttribute)
        If String.IsNullOrEmpty(key) Then
            Me.Key = System.Guid.NewGuid.ToString()
        Else
            Me.Key = key
        End If
        ' Load passes a folder here, not a file. GetFileName then returns the last folder name.
        ' For example, key "k1" and pth "C:\P\k1" give Path "C:\P\k1\k1", whose GetDirectoryName
        ' is still the plugin folder.
        Dim filename = System.IO.Path.GetFileName(pth)
        ' The stored path is always rebuilt under PluginPath\Key\ and keeps only the file name of
        ' pth. For example, key "k1" and pth "D:\src\Foo.dll" give
        ' "C:\BrimeroCRMPlugins\k1\Foo.dll". This is the folder that ReadPlugin later loads from.
        Me.Path = String.Format("{0}\{1}\{2}", PluginManager.Instance.PluginPath, Me.Key, filename)
        Me.Name = name
        Me.plug = p
        m_attribute = pa
    End Sub
End Class
''' <summary>
''' PluginManager finds IPlugin types in DLLs by reflection and keeps them in
''' plugContainerCollection, keyed by container key. It saves Key, Name and Path to an XML config
''' file. It also hosts plugin views in modal dialogs, tab pages or panels, chosen by each plugin's
''' GetFormID.
''' </summary>
Public Class PluginManager
    ''' <summary>
    ''' This is a relative segment. PluginPath puts a drive or the common application data folder in
    ''' front of it.
    ''' </summary>
    Private m_pluginPath As String = "\BrimeroCRMPlugins"
    ''' <summary>
    ''' PluginUnzipPath appends this to PluginPath.
    ''' </summary>
    Private unzipPath As String = "/Temps/"
    ''' <summary>
    ''' PluginConfig appends this to Application.StartupPath.
    ''' </summary>
    Private configPath As String = "\PluginConfig.xml"
    ''' <summary>
    ''' Public dictionary that ReadPlugin clears and rebuilds from the config file. Entries added by
    ''' IsCompatiblePlugin or removed by DeletePlugin therefore last only until the next ReadPlugin,
    ''' unless WritePlugin saves them first.
    ''' </summary>
    Public plugContainerCollection As Dictionary(Of String, PluginContainer) = New Dictionary(Of String, PluginContainer)()
    ''' <summary>
    ''' StartDatum, EndDatum and IdentID are host context. They are pushed into a plugin each time
    ''' it is started, and the Set methods fill them.
    ''' </summary>
    Public StartDatum As DateTime
    Public EndDatum As DateTime
    Public IdentID As Integer = 0
    ''' <summary>
    ''' The panel host passes MDI.Benutzer_ID and MDI.RechteString to plugins, not these two fields.
    ''' </summary>
    Public UserIdentID As Integer = 0
    Public UserRights As Char()
    Private m_mainForm As Form
    Property MainForm As Form
        Get
            Return m_mainForm
        End Get
        Set(ByVal value As Form)
            m_mainForm = value
        End Set
    End Property
    ReadOnly Property PluginPath As String
        Get
            ' The plugin root is on drive C. Mono has no drive letters: there it lies in
            ' CommonApplicationData (/usr/share), written with "/" as GetDirectories returns it.
            Dim dir = If(System.IO.Path.DirectorySeparatorChar = "\"c, "C:", Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData))
            ' On Windows the Replace changes nothing. Elsewhere it turns the backslash of
            ' m_pluginPath into "/", so "/usr/share" becomes "/usr/share/" followed by the folder
            ' name.
            Return (dir & m_pluginPath).Replace("\", System.IO.Path.DirectorySeparatorChar)
        End Get
    End Property
    ReadOnly Property PluginUnzipPath As String
        Get
            ' Forward slashes are used, so this yields "C:/BrimeroCRMPlugins/Temps/".
            Return (PluginPath & unzipPath).Replace("\", "/")
        End Get
    End Property
    ReadOnly Property PluginConfig As String
        Get
            ' The config file sits next to the executable, not in the plugin folder (also where a host
            ' without an entry assembly runs the program's code).
            Dim dir = Application.StartupPath
            Return (dir & configPath)
        End Get
    End Property
    ''' <summary>
    ''' Runs the parameterless Load scan of the root folder and returns Nothing whatever t is.
    ''' </summary>
    Public Function GetPlugins(t As Boolean) As List(Of IPlugin)
        Load()
        Return Nothing
    End Function
    ''' <summary>
    ''' Rebuilds the collection from the config file. Every lookup method below calls this first, so
    ''' each call re-reads the config and re-creates every plugin instance by reflection.
    ''' </summary>
    Public Sub GetPlugins()
        ReadPlugin()
    End Sub
    ''' <summary>
    ''' IdentID is passed to SetID of every plugin started by any host method.
    ''' </summary>
    Public Function SetIdentID(id As Integer)
        IdentID = id
    End Function
    ''' <summary>
    ''' The tab and panel hosts pass StartDatum and EndDatum to the plugin, but the dialog hosts do
    ''' not.
    ''' </summary>
    Public Function SetStartDatum(StartDate As DateTime)
        StartDatum = StartDate
    End Function

    Public Function SetEndDatum(EndDate As DateTime)
        EndDatum = EndDate
    End Function
    ''' <summary>
    ''' The String is converted to Integer on assignment, so a non-numeric value throws
    ''' InvalidCastException.
    ''' </summary>
    Public Function SetUserIdentID(Userid As String)
        UserIdentID = Userid
    End Function
    Public Function SetUserRights(Rights As Char())
        UserRights = Rights
    End Function
    ''' <summary>
    ''' Builds one menu item per loaded plugin but keeps only those whose GetFormID equals formid.
    ''' For example, plugins with form IDs 3 and 5 and formid 3 give a one-item list. Tag carries
    ''' the IPlugin instance that OnPluginItemClick reads back.
    ''' </summary>
    Public Function GetPluginManuItemList(formid As Integer) As List(Of ToolStripMenuItem)
        GetPlugins()
        Dim menuListItem As List(Of ToolStripMenuItem) = New List(Of ToolStripMenuItem)()


        Dim menuItem As ToolStripMenuItem = Nothing

        ' The loop indexes the dictionary by key, so nothing may add to or remove from
        ' plugContainerCollection while it runs.
        For Each kvp As String In Me.plugContainerCollection.Keys


            Dim pgc As PluginContainer = Me.plugContainerCollection(kvp)
            Dim p As IPlugin = pgc.Plugin
            menuItem = New ToolStripMenuItem()
            menuItem.Name = p.GetTitle()
            menuItem.Size = New System.Drawing.Size(127, 32)
            menuItem.Text = p.GetMenuTitle()
            ' Every item gets the handler, even items that are filtered out below.
            AddHandler menuItem.Click, AddressOf Me.OnPluginItemClick
            menuItem.Tag = p


            If formid = p.GetFormID() Then
                menuListItem.Add(menuItem)
            End If
        Next
        Return menuListItem
    End Function
    ''' <summary>
    ''' Runs when a plugin menu item is clicked. It shows the plugin's view docked in a new modal
    ''' form. Any exception from the plugin or from building the form ends in one generic message
    ''' box.
    ''' </summary>
    Private Sub OnPluginItemClick(sender As Object, e As EventArgs)


        Try


            Dim tsi As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
            If tsi IsNot Nothing Then
                Dim p As IPlugin = TryCast(tsi.Tag, IPlugin)

                If p IsNot Nothing Then
                    ' The order is Initialize, then SetID, then GetView, so the view is built
                    ' after the plugin has its ID.
                    p.Initialize()
                    p.SetID(IdentID)
                    Dim controlView As Control = p.GetView()
                    Dim pluginForm As Form = New Form()
                    pluginForm.Controls.Add(controlView)
                    controlView.Dock = DockStyle.Fill
                    ' The dialog is 50 pixels smaller than the MDI window in each dimension. For
                    ' example, 1280x800 gives 1230x750.
                    pluginForm.Width = MDI.Size.Width - 50
                    pluginForm.Height = MDI.Size.Height - 50
                    pluginForm.Text = p.GetTitle()
                    pluginForm.Icon = My.Resources.DefaultIcon
                    pluginForm.StartPosition = FormStartPosition.CenterScreen
                    ' ShowDialog blocks until the form is closed. A form shown modally is not
                    ' disposed on close, so Dispose releases it and its child controls.
                    pluginForm.ShowDialog()
                    pluginForm.Dispose()
                Else
                    MessageBox.Show("Cant find the plugin.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Cant load the plugin", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Opens a modal dialog for every plugin whose form ID equals ID, one after another, each after
    ''' the previous one is closed. There is no Try here, so plugin exceptions reach the caller.
    ''' </summary>
    Public Sub StartSelectedPlugin(ID As Integer)
        GetPlugins()
        Dim menuListItem As List(Of ToolStripMenuItem) = New List(Of ToolStripMenuItem)()
        Dim menuItem As ToolStripMenuItem = Nothing


        For Each kvp As String In Me.plugContainerCollection.Keys


            Dim pgc As PluginContainer = Me.plugContainerCollection(kvp)
            Dim p As IPlugin = pgc.Plugin
            If ID = p.GetFormID() Then
                If p IsNot Nothing Then
                    p.Initialize()
                    p.SetID(IdentID)
                    Dim controlView As Control = p.GetView()
                    Dim pluginForm As Form = New Form()
                    pluginForm.Controls.Add(controlView)
                    controlView.Dock = DockStyle.Fill
                    pluginForm.Width = MDI.Size.Width - 50
                    pluginForm.Height = MDI.Size.Height - 50
                    pluginForm.Text = p.GetTitle()
                    pluginForm.Icon = My.Resources.DefaultIcon
                    pluginForm.StartPosition = FormStartPosition.CenterScreen
                    pluginForm.ShowDialog()
                    pluginForm.Dispose()
                Else
                    MessageBox.Show("Cant find the plugin.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns True at the first plugin whose form ID matches. It returns False when none matches,
    ''' which includes a missing or empty config file. Each call reloads all plugins.
    ''' </summary>
    Public Function Is_Plugin_availlable(ID As Integer) As Boolean
        GetPlugins()
        Dim menuListItem As List(Of ToolStripMenuItem) = New List(Of ToolStripMenuItem)()
        Dim menuItem As ToolStripMenuItem = Nothing


        For Each kvp As String In Me.plugContainerCollection.Keys


            Dim pgc As PluginContainer = Me.plugContainerCollection(kvp)
            Dim p As IPlugin = pgc.Plugin
            If ID = p.GetFormID() Then
                If p IsNot Nothing Then
                    Return True
                Else
                    MessageBox.Show("Cant find the plugin.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Adds one TabPage per matching plugin to the given TabControl, titled with GetMenuTitle, and
    ''' returns the same instance. The new tab is not selected.
    ''' </summary>
    Public Function StartSelectedTabPlugin(ID As Integer, custom As TabControl) As TabControl
        GetPlugins()
        Dim menuListItem As List(Of ToolStripMenuItem) = New List(Of ToolStripMenuItem)()
        Dim menuItem As ToolStripMenuItem = Nothing

        For Each kvp As String In Me.plugContainerCollection.Keys


            Dim pgc As PluginContainer = Me.plugContainerCollection(kvp)
            Dim p As IPlugin = pgc.Plugin
            If ID = p.GetFormID() Then
                If p IsNot Nothing Then
                    p.Initialize()
                    p.SetID(IdentID)
                    ' The dates are set after SetID and before GetView, so the view can use the
                    ' reporting range.
                    p.SetStartDatum(StartDatum)
                    p.SetEndDatum(EndDatum)
                    Dim controlView As Control = p.GetView()
                    controlView.Dock = DockStyle.Fill
                    Dim tab As TabPage = New TabPage(p.GetMenuTitle())
                    tab.Controls.Add(controlView)
                    custom.TabPages.Add(tab)
                Else
                    MessageBox.Show("Cant find the plugin.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Next

        Return custom
    End Function
    ''' <summary>
    ''' Like the tab host, but it also passes user ID and rights taken from MDI. Each matching view
    ''' is added to the same panel docked Fill, so several matches overlap.
    ''' </summary>
    Public Function StartSelectedPanelPlugin(ID As Integer, custom As Panel) As Panel
        GetPlugins()
        Dim menuListItem As List(Of ToolStripMenuItem) = New List(Of ToolStripMenuItem)()
        Dim menuItem As ToolStripMenuItem = Nothing

        For Each kvp As String In Me.plugContainerCollection.Keys


            Dim pgc As PluginContainer = Me.plugContainerCollection(kvp)
            Dim p As IPlugin = pgc.Plugin
            If ID = p.GetFormID() Then
                If p IsNot Nothing Then
                    p.Initialize()
                    p.SetID(IdentID)
                    p.SetStartDatum(StartDatum)
                    p.SetEndDatum(EndDatum)
                    p.SetUserIdentID(MDI.Benutzer_ID)
                    p.SetUserRights(MDI.RechteString)
                    Dim controlView As Control = p.GetView()
                    controlView.Dock = DockStyle.Fill
                    custom.Controls.Add(controlView)
                Else
                    MessageBox.Show("Cant find the plugin.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Next
        Return custom
    End Function

    ''' <summary>
    ''' Scans only the top of the plugin root for DLLs, not the per-key subfolders, and leaves the
    ''' collection unchanged. Exceptions from LoadFrom or GetTypes are not caught here.
    ''' </summary>
    Public Sub Load()
        If System.IO.Directory.Exists(PluginPath) Then
            Dim files = System.IO.Directory.GetFiles(PluginPath, "*.dll")
            Dim i As Integer = 0
            For f As Integer = 0 To files.Length - 1
                Dim asm = System.Reflection.Assembly.LoadFrom(files(f))
                Dim return_types = asm.GetTypes()

                For i = 0 To return_types.Length - 1
                    Try
                        ' GetInterface matches by the name "IPlugin" alone. The TryCast below
                        ' keeps only types that really implement PluginShared.IPlugin. A type
                        ' without a public parameterless constructor throws inside the Try and is
                        ' skipped.
                        Dim iface = return_types(i).GetInterface("IPlugin")
                        If Not iface Is Nothing Then
                            Dim attrib = GetAttibs(return_types(i))
                            Dim ob = asm.CreateInstance(return_types(i).FullName)
                            Dim plug = TryCast(ob, IPlugin)
                            If Not plug Is Nothing Then
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Loads the plugin for one config entry. plugpath is a stored file path whose folder is
    ''' searched, and a DLL that fails to load is skipped. pgc is replaced by each plugin type
    ''' found, so the last one wins. It returns Nothing when the folder is missing or holds no
    ''' plugin.
    ''' </summary>
    Public Function Load(plugpath As String, key As String) As PluginContainer
        Dim pgc As PluginContainer = Nothing
        ' For example, "C:\P\k1\k1" becomes "C:\P\k1".
        plugpath = System.IO.Path.GetDirectoryName(plugpath)
        If System.IO.Directory.Exists(plugpath) Then
            Dim files = System.IO.Directory.GetFiles(plugpath, "*.dll")
            Dim i As Integer = 0
            For f As Integer = 0 To files.Length - 1
                Dim asm As System.Reflection.Assembly = Nothing
                Dim return_types As Type() = Nothing
                Try
                    asm = System.Reflection.Assembly.LoadFrom(files(f))
                    return_types = asm.GetTypes()
                Catch ex As Exception
                    Continue For
                End Try

                For i = 0 To return_types.Length - 1
                    Try
                        Dim iface = return_types(i).GetInterface("IPlugin")
                        If Not iface Is Nothing Then
                            Dim attrib = GetAttibs(return_types(i))
                            Dim ob = asm.CreateInstance(return_types(i).FullName)
                            Dim plug = TryCast(ob, IPlugin)
                            If Not plug Is Nothing Then
                                ' key is passed through, so the container keeps the key from the
                                ' config file and ReadPlugin can match it.
                                pgc = New PluginContainer(key, plug.GetTitle(), plugpath, plug, attrib)

                            End If
                        End If
                    Catch ex As Exception
                    End Try
                Next
            Next
        End If
        Return pgc
    End Function
    ''' <summary>
    ''' path is a folder, for example an unzip folder. The first IPlugin instance found in any of
    ''' its DLLs decides the result, and the new container gets a GUID key. No file is copied here:
    ''' Path names PluginPath\newkey\dllname, which ReadPlugin later searches.
    ''' </summary>
    Public Function IsCompatiblePlugin(path As String) As PluginContainer
        If System.IO.Directory.Exists(path) Then
            Dim files = System.IO.Directory.GetFiles(path, "*.dll")
            Dim i As Integer = 0
            For f As Integer = 0 To files.Length - 1
                Dim asm As System.Reflection.Assembly = Nothing
                Dim return_types As Type() = Nothing
                Try
                    asm = System.Reflection.Assembly.LoadFrom(files(f))
                    return_types = asm.GetTypes()
                Catch ex As Exception
                    Continue For
                End Try

                For i = 0 To return_types.Length - 1
                    Try
                        Dim iface = return_types(i).GetInterface("IPlugin")
                        If Not iface Is Nothing Then
                            Dim attrib = GetAttibs(return_types(i))
                            Dim ob = asm.CreateInstance(return_types(i).FullName)
                            Dim plug = TryCast(ob, IPlugin)
                            If Not plug Is Nothing Then

                                ' Duplicates are detected by Name, which is the plugin's GetTitle,
                                ' not by key or file.
                                Dim tmp = New PluginContainer(String.Empty, plug.GetTitle(), files(f), plug, attrib)
                                If Not CheckPluginExisits(tmp) Then
                                    ' The plugin is added only in memory. WritePlugin must run
                                    ' before the next ReadPlugin clears the collection.
                                    plugContainerCollection.Add(tmp.Key, tmp)
                                    Return (tmp)
                                Else
                                    MessageBox.Show("Plugin already installed.", "Infomation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Return Nothing
                                End If
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                Next
            Next
        End If
        ' Reached when the folder is missing or no DLL yields an IPlugin instance.
        MessageBox.Show("Not a compatible pluging.", "Infomation", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return Nothing
    End Function
    ''' <summary>
    ''' A Nothing container counts as existing, so it is never added. Otherwise Names are compared
    ''' with "=". Two different DLLs with the same title count as one plugin.
    ''' </summary>
    Private Function CheckPluginExisits(container As PluginContainer) As Boolean
        If container Is Nothing Then
            Return True
        Else
            For Each kvp As String In Me.plugContainerCollection.Keys
                Dim pgc As PluginContainer = Me.plugContainerCollection(kvp)
                If pgc.Name = container.Name Then
                    Return True
                End If
            Next
            Return False
        End If
    End Function
    ''' <summary>
    ''' Reads PluginInfoAttribute declared on the type itself, with no inheritance. When there is
    ''' none, a is empty, a(0) throws, the Catch swallows it and Nothing is returned, so the
    ''' attribute is optional.
    ''' </summary>
    Private Function GetAttibs(t As Type) As PluginInfoAttribute
        Try
            Dim mi As System.Reflection.MemberInfo = t
            Dim a = mi.GetCustomAttributes(GetType(PluginInfoAttribute), False)
            Return (TryCast(a(0), PluginInfoAttribute))
        Catch
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Removes the entry only from the in-memory dictionary, and an unknown key does nothing. The
    ''' config file and plugin files stay as they are until WritePlugin rewrites the config. A
    ''' Nothing container throws NullReferenceException.
    ''' </summary>
    Public Sub DeletePlugin(cont As PluginContainer)
        If (plugContainerCollection.ContainsKey(cont.Key)) Then
            plugContainerCollection.Remove(cont.Key)
        End If
    End Sub
    ''' <summary>
    ''' ReadPlugin and ReadInstalledPaths share this field, and each replaces it with a freshly
    ''' loaded document.
    ''' </summary>
    Private doc As System.Xml.XmlDocument = Nothing
    ''' <summary>
    ''' Clears first, so a missing config leaves an empty collection. Each child of Plugins supplies
    ''' Key, Name and Path attributes, and missing ones stay empty. Name is read, but the
    ''' container's name comes from GetTitle. The inner Try skips only a bad entry, while the outer
    ''' Try ends reading.
    ''' </summary>
    Public Sub ReadPlugin()
        Instance.plugContainerCollection.Clear()
        Try
            If Not System.IO.File.Exists(Instance.PluginConfig) Then
                Return
            End If
            doc = New System.Xml.XmlDocument()
            ' With no resolver, the document loads without fetching external DTDs or entities.
            doc.XmlResolver = Nothing
            doc.Load(Instance.PluginConfig)
            Dim nodePath As String = "/Plugins"
            ' "/Plugins" selects the document element named Plugins, as WritePlugin writes it. Any
            ' other root gives Nothing, and ChildNodes then throws into the outer Catch.
            Dim root = doc.DocumentElement.SelectSingleNode(nodePath)
            Dim i As Integer = 0
            For i = 0 To root.ChildNodes.Count - 1
                Try
                Dim node = root.ChildNodes(i)
                Dim attr = node.Attributes
                Dim pname As String = String.Empty
                Dim pkey As String = String.Empty
                Dim ppath As String = String.Empty
                Dim at As System.Xml.XmlAttribute = attr("Key")
                If Not at Is Nothing Then
                    pkey = at.Value
                End If
                at = attr("Name")
                If Not at Is Nothing Then
                    pname = at.Value
                End If
                at = attr("Path")
                If Not at Is Nothing Then
                    ppath = at.Value

                End If

                Dim pgc = Instance.Load(ppath, pkey)

                ' The first entry with a given key wins. An entry with an empty key passes this
                ' check, and the container then gets a new GUID key.
                If Not Instance.plugContainerCollection.ContainsKey(pkey) Then
                    If Not pgc Is Nothing Then
                        Instance.plugContainerCollection.Add(pgc.Key, pgc)
                    End If
                End If
                Catch ex As Exception
                End Try

            Next

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Returns the folder of each Path attribute in document order, keeping duplicates. An
    ''' exception stops reading and returns the folders collected so far.
    ''' </summary>
    Public Function ReadInstalledPaths() As List(Of String)
        Dim pathlist As List(Of String) = New List(Of String)
        Try
            If Not System.IO.File.Exists(Instance.PluginConfig) Then
                Return (pathlist)
            End If
            doc = New System.Xml.XmlDocument()
            doc.XmlResolver = Nothing
            doc.Load(Instance.PluginConfig)
            Dim nodePath As String = "/Plugins"
            Dim root = doc.DocumentElement.SelectSingleNode(nodePath)
            Dim i As Integer = 0
            For i = 0 To root.ChildNodes.Count - 1
                Dim node = root.ChildNodes(i)
                Dim attr = node.Attributes
                Dim ppath As String = String.Empty
                Dim at As System.Xml.XmlAttribute = attr("Path")
                If Not at Is Nothing Then
                    ppath = at.Value

                End If
                pathlist.Add(System.IO.Path.GetDirectoryName(ppath))
            Next
        Catch
        End Try
        Return (pathlist)
    End Function
    ''' <summary>
    ''' Overwrites the config file next to the executable with every container currently in the
    ''' singleton's collection, in ASCII encoding. Exceptions such as a missing write permission
    ''' reach the caller.
    ''' </summary>
    Public Sub WritePlugin()
        Dim writer As System.Xml.XmlTextWriter = New System.Xml.XmlTextWriter(PluginConfig, System.Text.Encoding.ASCII)
        writer.Formatting = System.Xml.Formatting.Indented

        ' Write the XML declaration. The writer adds the XML version and
        ' encoding to the declaration.
        writer.WriteStartDocument()

        writer.WriteStartElement("Plugins")
        For Each kvp As String In Instance.plugContainerCollection.Keys


            Dim pgc As PluginContainer = Instance.plugContainerCollection(kvp)
            WritePlugin(writer, pgc)
        Next

        ' WriteEndDocument also closes the still-open Plugins element.
        writer.WriteEndDocument()
        writer.Close()
    End Sub
    ''' <summary>
    ''' Writes one Plugin element with exactly the three attributes that ReadPlugin reads back. The
    ''' stored Path is the one built in the PluginContainer constructor.
    ''' </summary>
    Private Sub WritePlugin(writer As System.Xml.XmlTextWriter, container As PluginContainer)
        writer.WriteStartElement("Plugin")
        writer.WriteAttributeString("Key", container.Key.ToString())
        writer.WriteAttributeString("Name", container.Name.ToString())
        writer.WriteAttributeString("Path", container.Path.ToString())
        writer.WriteEndElement()
    End Sub
    Private Shared m_instance As PluginManager = Nothing
    ''' <summary>
    ''' Created on first access. ReadPlugin, Load, WritePlugin and the container constructor all go
    ''' through Instance, so a separately constructed PluginManager still reloads and saves the
    ''' singleton's collection, while its lookup methods read its own.
    ''' </summary>
    Public Shared ReadOnly Property Instance As PluginManager
        Get
            If (m_instance Is Nothing) Then
                m_instance = New PluginManager()
            End If
            Return m_instance
        End Get
    End Property
End Class
