' Stand-in for the Outlook interop assembly Microsoft.Office.Interop.Outlook (Outlook is a host
' program that is not here). Its default contacts and calendar folders live in memory for the
' life of the process: what the program saves there can be read back through the same members.
Namespace Global.Microsoft.Office.Interop.Outlook

    Public Enum OlDefaultFolders
        olFolderCalendar = 9
        olFolderContacts = 10
    End Enum

    Public Enum OlItemType
        olAppointmentItem = 1
        olContactItem = 2
    End Enum

    Public Class Application

        Public Function GetNamespace(Type As String) As [NameSpace]
            If Not String.Equals(Type, "MAPI", StringComparison.OrdinalIgnoreCase) Then
                Throw New ArgumentException("Unbekannter Namensraum: " & Type)
            End If
            Return New [NameSpace]
        End Function

        Public Function CreateItem(ItemType As OlItemType) As Object
            Select Case ItemType
                Case OlItemType.olContactItem
                    Return New ContactItem
                Case OlItemType.olAppointmentItem
                    Return New AppointmentItem
            End Select
            Throw New ArgumentException("Unbekannter Elementtyp: " & ItemType)
        End Function
    End Class

    Public Class [NameSpace]

        Friend Shared ReadOnly Ordner As New Dictionary(Of OlDefaultFolders, MAPIFolder) From {
            {OlDefaultFolders.olFolderContacts, New MAPIFolder},
            {OlDefaultFolders.olFolderCalendar, New MAPIFolder}}

        ''' <summary>
        ''' Ignores every argument and does nothing, unlike Outlook, where Logon logs on to a MAPI
        ''' profile and can show a profile dialog.
        ''' </summary>
        Public Sub Logon(Optional Profile As Object = Nothing, Optional Password As Object = Nothing,
                         Optional ShowDialog As Object = Nothing, Optional NewSession As Object = Nothing)
        End Sub

        Public Function GetDefaultFolder(FolderType As OlDefaultFolders) As MAPIFolder
            Return Ordner(FolderType)
        End Function
    End Class

    Public Class MAPIFolder
        Public ReadOnly Property Items As New Items
    End Class

    ' The items of a folder, counted from 1 as in Outlook.
    Public Class Items
        Friend ReadOnly Liste As New List(Of Object)

        Public ReadOnly Property Count As Integer
            Get
                Return Liste.Count
            End Get
        End Property

        ''' <summary>
        ''' Takes only a number here; Outlook's Items.Item also accepts a value matched against each
        ''' item's default property, which CInt cannot turn into an index.
        ''' </summary>
        Public Function Item(Index As Object) As Object
            Return Liste(CInt(Index) - 1)
        End Function
    End Class

    ' What contacts and appointments share: Save puts a new item into its default folder,
    ' Delete takes it out.
    Public MustInherit Class Element
        Private ReadOnly Ordnerart As OlDefaultFolders

        Protected Sub New(ordnerart As OlDefaultFolders)
            Me.Ordnerart = ordnerart
        End Sub

        Public ReadOnly Property EntryID As String = ""
        Public ReadOnly Property LastModificationTime As Date = Date.Now

        Private ReadOnly Property Liste As List(Of Object)
            Get
                Return [NameSpace].Ordner(Ordnerart).Items.Liste
            End Get
        End Property

        Public Sub Save()
            If Not Liste.Contains(Me) Then
                _EntryID = Guid.NewGuid.ToString("N").ToUpper
                Liste.Add(Me)
            End If
            _LastModificationTime = Date.Now
        End Sub

        ''' <summary>
        ''' Only drops the item from its folder's list, unlike Outlook, which moves a deleted item
        ''' to the Deleted Items folder.
        ''' </summary>
        Public Sub Delete()
            Liste.Remove(Me)
        End Sub
    End Class

    Public Class ContactItem
        Inherits Element

        Public Sub New()
            MyBase.New(OlDefaultFolders.olFolderContacts)
        End Sub

        ' Outlook's date for "no birthday".
        Public Property Birthday As Date = #1/1/4501#
        Public Property Body As String = ""
        Public Property BusinessTelephoneNumber As String = ""
        Public Property CompanyName As String = ""
        Public Property CustomerID As String = ""
        Public Property Email1Address As String = ""
        Public Property Email2Address As String = ""
        Public Property Email3Address As String = ""
        Public Property FirstName As String = ""
        Public Property Home2TelephoneNumber As String = ""
        Public Property HomeAddressCity As String = ""
        Public Property HomeAddressPostalCode As String = ""
        Public Property HomeAddressStreet As String = ""
        Public Property HomeTelephoneNumber As String = ""
        Public Property LastName As String = ""
        Public Property WebPage As String = ""
    End Class

    Public Class AppointmentItem
        Inherits Element

        Public Sub New()
            MyBase.New(OlDefaultFolders.olFolderCalendar)
        End Sub

        Public Property AllDayEvent As Boolean
        Public Property BillingInformation As String = ""
        Public Property Body As String = ""
        Public Property Start As Date
        Public Property [End] As Date
        Public Property Location As String = ""
        Public Property ReminderMinutesBeforeStart As Integer
        Public Property ReminderSet As Boolean
        Public Property Subject As String = ""
    End Class

End Namespace
