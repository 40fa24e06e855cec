' Stand-in for Outlook's object model (Microsoft.Office.Interop.Outlook), which is not to be had
' here: only the members that Sync calls. It works on a store kept in one XML file, whose path the
' environment variable OUTLOOK_STORE names (sample: SampleStore.xml). Each folder is a <Folder>
' element, and its items are <ContactItem> and <DistListItem> elements with their fields as
' attributes. Logon reads the file; Save, Folders.Add and Delete write it back.
Imports System.Xml

Public Enum OlDefaultFolders
    olFolderContacts = 10
End Enum

Public Enum OlItemType
    olContactItem = 2
End Enum

Public Class Application
    Public Function GetNamespace(ByVal Type As String) As [NameSpace]
        Return New [NameSpace]
    End Function
End Class

Public Class ApplicationClass
    Inherits Application
End Class

Public Class [NameSpace]
    Private store As XmlDocument

    Public Sub Logon(Optional ByVal Profile As Object = Nothing, Optional ByVal Password As Object = Nothing, _
                     Optional ByVal ShowDialog As Object = Nothing, Optional ByVal NewSession As Object = Nothing)
        store = New XmlDocument
        store.Load(Environment.GetEnvironmentVariable("OUTLOOK_STORE"))
    End Sub

    ' Every change is written to the file as it is made, so there is nothing left to write here.
    Public Sub Logoff()
        store = Nothing
    End Sub

    Public Function GetDefaultFolder(ByVal FolderType As OlDefaultFolders) As MAPIFolder
        Dim el As XmlElement = store.DocumentElement.SelectSingleNode("Folder[@DefaultFolder='" & FolderType.ToString() & "']")
        If el Is Nothing Then Throw New InvalidOperationException("The store has no default folder " & FolderType.ToString() & ".")
        Return New MAPIFolder(el)
    End Function
End Class

Public Class MAPIFolder
    Friend ReadOnly Element As XmlElement

    Friend Sub New(ByVal element As XmlElement)
        Me.Element = element
    End Sub

    Public ReadOnly Property Folders() As Folders
        Get
            Return New Folders(Me)
        End Get
    End Property

    ' A new collection each time, whose walk starts again at GetFirst.
    Public ReadOnly Property Items() As Items
        Get
            Return New Items(Me)
        End Get
    End Property

    Public Sub Delete()
        Element.ParentNode.RemoveChild(Element)
        SaveStore()
    End Sub

    Friend Sub SaveStore()
        Dim doc As XmlDocument = Element.OwnerDocument
        doc.Save(New Uri(doc.BaseURI).LocalPath)
    End Sub
End Class

Public Class Folders
    Private ReadOnly parent As MAPIFolder

    Friend Sub New(ByVal parent As MAPIFolder)
        Me.parent = parent
    End Sub

    Private Function Find(ByVal Name As String) As XmlElement
        For Each el As XmlElement In parent.Element.SelectNodes("Folder")
            If el.GetAttribute("Name") = Name Then Return el
        Next
        Return Nothing
    End Function

    Public Function Item(ByVal Name As String) As MAPIFolder
        Dim el As XmlElement = Find(Name)
        If el Is Nothing Then Throw New ArgumentException("The folder " & Name & " could not be found.")
        Return New MAPIFolder(el)
    End Function

    Public Function Add(ByVal Name As String, ByVal Type As OlDefaultFolders) As MAPIFolder
        If Find(Name) IsNot Nothing Then Throw New ArgumentException("A folder named " & Name & " already exists.")
        Dim el As XmlElement = parent.Element.OwnerDocument.CreateElement("Folder")
        el.SetAttribute("Name", Name)
        parent.Element.AppendChild(el)
        Dim folder As New MAPIFolder(el)
        folder.SaveStore()
        Return folder
    End Function
End Class

Public Class Items
    Private ReadOnly folder As MAPIFolder
    Private ReadOnly list As New List(Of XmlElement)
    Private position As Integer

    Friend Sub New(ByVal folder As MAPIFolder)
        Me.folder = folder
        For Each el As XmlElement In folder.Element.SelectNodes("ContactItem|DistListItem")
            list.Add(el)
        Next
    End Sub

    Public Function GetFirst() As Object
        position = 0
        Return Current()
    End Function

    Public Function GetNext() As Object
        position += 1
        Return Current()
    End Function

    Private Function Current() As Object
        If position >= list.Count Then Return Nothing
        If list(position).Name = "ContactItem" Then Return New ContactItem(folder, list(position))
        Return New DistListItem
    End Function

    Public Function Add(ByVal Type As OlItemType) As Object
        Return New ContactItem(folder, Nothing)
    End Function
End Class

' An item of a contacts folder that is not a contact.
Public Class DistListItem
End Class

Public Class ContactItem
    Private ReadOnly folder As MAPIFolder
    Private element As XmlElement

    Friend Sub New(ByVal folder As MAPIFolder, ByVal element As XmlElement)
        Me.folder = folder
        Me.element = element
        If element Is Nothing Then Return
        For Each field As System.Reflection.PropertyInfo In GetType(ContactItem).GetProperties()
            field.SetValue(Me, element.GetAttribute(field.Name))
        Next
    End Sub

    Public Property FullName As String
    Public Property Categories As String
    Public Property BusinessTelephoneNumber As String
    Public Property HomeTelephoneNumber As String
    Public Property MobileTelephoneNumber As String
    Public Property OtherTelephoneNumber As String
    Public Property Email1Address As String
    Public Property CompanyName As String
    Public Property Title As String
    Public Property BusinessAddressCity As String
    Public Property BusinessAddressCountry As String
    Public Property BusinessAddressPostOfficeBox As String
    Public Property BusinessAddressPostalCode As String
    Public Property BusinessAddressState As String
    Public Property BusinessAddressStreet As String
    Public Property WebPage As String
    Public Property Body As String

    ' Stores the item in its folder: a new item is added, a read one is updated.
    Public Sub Save()
        If element Is Nothing Then
            element = folder.Element.OwnerDocument.CreateElement("ContactItem")
            folder.Element.AppendChild(element)
        End If
        For Each field As System.Reflection.PropertyInfo In GetType(ContactItem).GetProperties()
            Dim value As String = field.GetValue(Me)
            If value = "" Then element.RemoveAttribute(field.Name) Else element.SetAttribute(field.Name, value)
        Next
        folder.SaveStore()
    End Sub
End Class
