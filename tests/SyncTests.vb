Imports System.Windows.Forms
Imports System.Xml.Linq
Imports Xunit

' The Start button's copy run, on a store file for the Outlook stand-in that each test writes.
Public Class SyncTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test has its own temporary store file,
    ''' which Dispose deletes.
    ''' </summary>
    Private ReadOnly storePath As String = IO.Path.GetTempFileName()
    ''' <summary>
    ''' Read inside the steps, because the window is closed once Harness.Run returns.
    ''' </summary>
    Private status As String
    Private enabled As Boolean

    ''' <summary>
    ''' The default mobile number starts with 0 so tests can see whether the prefix is replaced,
    ''' e.g. "0701234567" becoming "+46701234567".
    ''' </summary>
    Private Shared Function Contact(ByVal name As String, ByVal categories As String, Optional ByVal mobile As String = "0701234567") As XElement
        Return <ContactItem FullName=<%= name %> Categories=<%= categories %> MobileTelephoneNumber=<%= mobile %>/>
    End Function

    Private Shared Function Store(ByVal ParamArray items As XElement()) As XElement
        ' The DefaultFolder value equals olFolderContacts.ToString(), which GetDefaultFolder
        ' searches for.
        Return <Store><Folder Name="Contacts" DefaultFolder="olFolderContacts"><%= items %></Folder></Store>
    End Function

    ' Writes the store (none for Nothing), sets the options on the window, clicks Start as often as asked.
    Private Function Sync(ByVal data As XElement, Optional ByVal options As Action(Of Harness) = Nothing, Optional ByVal clicks As Integer = 1) As Harness
        ' With no file, Logon's load fails, which the error test relies on; the variable is set on
        ' each call and read at Logon.
        If data Is Nothing Then IO.File.Delete(storePath) Else data.Save(storePath)
        Environment.SetEnvironmentVariable("OUTLOOK_STORE", storePath)
        Return Harness.Run(Sub(h)
                               If options IsNot Nothing Then options(h)
                               For i As Integer = 1 To clicks
                                   h.Find(Of Button)("btnStart").PerformClick()
                               Next
                               status = h.Find(Of Label)("lblStatus").Text
                               enabled = h.Form.Enabled
                           End Sub)
    End Function

    Private Function Copies() As List(Of XElement)
        ' Reads the file again after the run. The copy folder is the single Folder nested in the
        ' default folder; Single throws when the run left none or several.
        Return XElement.Load(storePath).<Folder>.<Folder>.Single().<ContactItem>.ToList()
    End Function

    Private Function CopiedNames() As String()
        Return Copies().Select(Function(c) c.@FullName).ToArray()
    End Function

    <Fact>
    Public Sub IncludeCopiesTheMatchingContactsWithTheTickedFields()
        Dim anna = <ContactItem FullName="Anna" Categories="Mobile Contact" BusinessTelephoneNumber="08123456" MobileTelephoneNumber="0701234567"
                       Email1Address="anna@example.com" CompanyName="Berg AB" Body="Notes"/>
        ' Carl's Business category does not match and the DistListItem is not a contact, while
        ' Bo's "Family, Mobile Contact" still matches. The email field is ticked here because the
        ' test ticks it.
        Dim h = Sync(Store(anna, Contact("Bo", "Family, Mobile Contact", "+46709876543"), <DistListItem/>, Contact("Carl", "Business")),
                     Sub(x) x.Find(Of CheckBox)("chkSyncEmail").Checked = True)

        Assert.Equal({"Anna", "Bo"}, CopiedNames())
        Dim copy = Copies()(0)
        ' The leading 0 of 08123456 is replaced by +46, giving +468123456.
        Assert.Equal("+468123456", copy.@BusinessTelephoneNumber)
        Assert.Equal("+46701234567", copy.@MobileTelephoneNumber)
        Assert.Null(copy.@HomeTelephoneNumber)
        Assert.Equal("anna@example.com", copy.@Email1Address)
        ' CompanyName and Body are expected to be missing, and Email1Address copied only because
        ' it was ticked.
        Assert.Null(copy.@CompanyName)
        Assert.Null(copy.@Body)
        Assert.Equal("+46709876543", Copies()(1).@MobileTelephoneNumber)
        ' Dialogs(0) is the startup dialog; the run's only other dialog is the closing message.
        Assert.Equal(2, h.Dialogs.Count)
        Assert.Equal("Done synchronizing.", h.Dialogs(1))
    End Sub

    <Fact>
    Public Sub ExcludeCopiesTheOthersAndABlankCategoryMatchesEveryCategory()
        Dim data = Store(Contact("Anna", "Mobile Contact"), Contact("Carl", "Business"), Contact("Dora", ""))
        Sync(data, Sub(x) x.Find(Of RadioButton)("optExclude").Checked = True)
        ' Dora, whose category is empty, is copied along with Carl when excluding.
        Assert.Equal({"Carl", "Dora"}, CopiedNames())

        ' The store is written again and the default include mode kept; a blank category then
        ' matches Anna and Carl alike.
        Sync(data, Sub(x) x.Find(Of TextBox)("txtCategory").Text = "")
        Assert.Contains("Anna", CopiedNames())
        Assert.Contains("Carl", CopiedNames())
    End Sub

    <Fact>
    Public Sub EachRunRebuildsTheToFolder()
        Dim data = Store(Contact("Anna", "Mobile Contact"))
        ' An old Mobile Contacts folder holding Old exists before the run. After two clicks only
        ' one Anna is left, so neither Old nor the first click's copy survives.
        data.<Folder>.Single().Add(<Folder Name="Mobile Contacts"><%= Contact("Old", "Mobile Contact") %></Folder>)
        Sync(data, clicks:=2)
        Assert.Equal({"Anna"}, CopiedNames())
    End Sub

    <Fact>
    Public Sub UnregisteredCopyStopsAfterTenContacts()
        ' Twelve contacts, C1 to C12, all in the matching category.
        Dim h = Sync(Store(Enumerable.Range(1, 12).Select(Function(i) Contact("C" & i, "Mobile Contact")).ToArray()))
        Assert.Equal(10, Copies().Count)
        ' The limit warning comes before the closing message, and only the first ten contacts are
        ' copied.
        Assert.StartsWith("This unregistered copy of Contacts Synchronizer is limited to synchronizing 10 contacts.", h.Dialogs(1))
        Assert.Equal("Done synchronizing.", h.Dialogs(2))
    End Sub

    <Fact>
    Public Sub UntickedReplaceLeavesNumbersAndDisablesThePrefix()
        ' Starts True so that a False result can only come from unticking the box.
        Dim prefixEnabled As Boolean = True
        Sync(Store(Contact("Anna", "Mobile Contact")), Sub(x)
                                                           x.Find(Of CheckBox)("chkReplaceZero").Checked = False
                                                           prefixEnabled = x.Find(Of TextBox)("txtReplaceZero").Enabled
                                                       End Sub)
        Assert.False(prefixEnabled)
        Assert.Equal("0701234567", Copies()(0).@MobileTelephoneNumber)
    End Sub

    <Fact>
    Public Sub AStoreThatCannotBeOpenedShowsErrorsAndTheRunEnds()
        Dim h = Sync(Nothing)
        Assert.StartsWith("ERROR: ", h.Dialogs(1))
        Assert.Equal("Done synchronizing.", h.Dialogs.Last())
        ' "Ready" and an enabled window show the form went back to idle after the errors.
        Assert.Equal("Ready", status)
        Assert.True(enabled)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Removes the test's store file; the run may already have rewritten it.
        IO.File.Delete(storePath)
    End Sub
End Class
