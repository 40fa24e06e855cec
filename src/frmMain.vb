' Copies contacts from the default Outlook contacts folder into a subfolder of it, named by the
' user, and deletes and recreates that subfolder on each run. The Start button logs on to MAPI and
' walks the source items with GetFirst and GetNext. It keeps contacts whose Categories do, or do
' not, contain the typed category text, and copies the name plus the field groups chosen by check
' boxes. Phone numbers pass through replaceZero. The registeredTo field, set by checkRegistered at
' load, decides whether the copy count is capped and whether the About dialog opens at start.
Imports Microsoft.Office.Interop.Outlook
Imports System.Windows.Forms
Imports System.Drawing
Imports System
Imports System.Reflection.Assembly

Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#Region " Global Declarations "

    ''' <summary>
    ''' When True, btnStart_Click shows a message box before and after each numbered Outlook step;
    ''' frmMain_Load sets it to False on every launch.
    ''' </summary>
    Private bolDebug As Boolean
    ''' <summary>
    ''' Empty means unregistered: both copy routines stop at their cap and the load handler opens
    ''' the registration page while it is empty.
    ''' </summary>
    Private registeredTo As String

#End Region

#Region " Sub btnStart_Click"
    ''' <summary>
    ''' Only acts when the check box is ticked and the number starts with "0": the zero is dropped
    ''' and the prefix text is put in front, so with prefix "+44" the number "0123456" becomes
    ''' "+44123456". Any other number comes back unchanged.
    ''' </summary>
    Private Function replaceZero(ByVal strPhoneNumber As String) As String
        If Me.chkReplaceZero.Checked And (Strings.Left(strPhoneNumber, 1) = "0") Then
            strPhoneNumber = Me.txtReplaceZero.Text & Mid(strPhoneNumber, 2)
        End If
        replaceZero = strPhoneNumber
    End Function

    ''' <summary>
    ''' No Handles clause attaches this to an event. It runs the same steps as btnStart_Click but
    ''' has no error handler and no item type check. It copies three phone numbers instead of four
    ''' and caps unregistered runs at 25 copies.
    ''' </summary>
    Public Sub OLDbtnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Enabled = False
        Me.Refresh()
        lblStatus.Text = "Connecting to Outlook..."
        lblStatus.Refresh()
        Dim olApp As Microsoft.Office.Interop.Outlook.Application = New ApplicationClass

        lblStatus.Text = "Logging on..."
        lblStatus.Refresh()
        Dim olNs As Microsoft.Office.Interop.Outlook.NameSpace = olApp.GetNamespace("MAPI")
        olNs.Logon(, , False, True)

        Dim fromFolderName As String = Me.txtFromFolder.Text
        Dim toFolderName As String = Me.txtToFolder.Text
        Dim fromFolder As Microsoft.Office.Interop.Outlook.MAPIFolder
        Dim toFolder As Microsoft.Office.Interop.Outlook.MAPIFolder
        lblStatus.Text = "Connecting to from-folder..."
        lblStatus.Refresh()
        ' The source is the default Contacts folder whatever the from-folder box says, and the
        ' target subfolder is created beneath it.
        fromFolder = olNs.GetDefaultFolder(OlDefaultFolders.olFolderContacts)

        lblStatus.Text = "Deleting old to-folder..."
        lblStatus.Refresh()
        ' If no subfolder has that name, the lookup fails and Delete fails too; Resume Next skips
        ' both, so a missing target is not an error.
        On Error Resume Next
        toFolder = fromFolder.Folders.Item(toFolderName)
        toFolder.Delete()
        On Error GoTo 0
        lblStatus.Text = "Creating to-folder..."
        lblStatus.Refresh()
        ' The target is recreated empty, so copies from earlier runs never pile up in it.
        toFolder = fromFolder.Folders.Add(toFolderName, OlDefaultFolders.olFolderContacts)

        Dim fromItems As Microsoft.Office.Interop.Outlook.Items = fromFolder.Items
        Dim olContact As ContactItem
        Dim olContactCopy As ContactItem
        Dim category As String = Me.txtCategory.Text
        Dim include As Boolean = Me.optInclude.Checked

        'COUNTER
        Dim cnt As Long = 0

        olContact = fromItems.GetFirst

        While Not olContact Is Nothing
            lblStatus.Text = olContact.FullName
            lblStatus.Refresh()

            lblStatus.Text = "Reading " & olContact.FullName & "..."
            lblStatus.Refresh()

            ' A contact is kept in include mode when InStr finds the category text in Categories,
            ' and in exclude mode when it does not. The match is a substring match.
            If (include And Not InStr(olContact.Categories, category) = 0) Or _
            (Not include And InStr(olContact.Categories, category) = 0) Then

                'REGISTRATION

                'COUNTER
                cnt = cnt + 1

                lblStatus.Text = "Copying " & olContact.FullName & "..."
                lblStatus.Refresh()
                ' Items.Add creates a new contact in the target folder, and only the fields
                ' assigned below are filled in.
                olContactCopy = toFolder.Items.Add(OlItemType.olContactItem)
                olContactCopy.FullName = olContact.FullName
                'PHONE NUMBERS
                If Me.chkSyncPhone.Checked = True Then
                    olContactCopy.BusinessTelephoneNumber = replaceZero(olContact.BusinessTelephoneNumber)
                    olContactCopy.HomeTelephoneNumber = replaceZero(olContact.HomeTelephoneNumber)
                    olContactCopy.MobileTelephoneNumber = replaceZero(olContact.MobileTelephoneNumber)
                End If
                'EMAIL
                If Me.chkSyncEmail.Checked = True Then
                    olContactCopy.Email1Address = olContact.Email1Address
                End If
                'ADDRESS
                If Me.chkSyncAddress.Checked = True Then
                    olContactCopy.CompanyName = olContact.CompanyName
                    olContactCopy.Title = olContact.Title
                    olContactCopy.BusinessAddressCity = olContact.BusinessAddressCity
                    olContactCopy.BusinessAddressCountry = olContact.BusinessAddressCountry
                    olContactCopy.BusinessAddressPostOfficeBox = olContact.BusinessAddressPostOfficeBox
                    olContactCopy.BusinessAddressPostalCode = olContact.BusinessAddressPostalCode
                    olContactCopy.BusinessAddressState = olContact.BusinessAddressState
                    olContactCopy.BusinessAddressStreet = olContact.BusinessAddressStreet
                    olContactCopy.WebPage = olContact.WebPage
                End If
                'NOTES FIELD
                If Me.chkSyncNotes.Checked = True Then
                    olContactCopy.Body = olContact.Body
                End If

                ' The new contact is stored only by this call; an item left unsaved is not kept in
                ' the folder.
                olContactCopy.Save()

            End If

            'UNREGISTERED COPY IS LIMITED TO SYNCRONIZING 25 CONTACTS
            If registeredTo = "" And cnt >= 25 Then
                ' Checked after every item, copied or not, so the run ends right after the 25th
                ' copy. Exit While still goes on to log off and show the done message.
                MsgBox("This unregistered copy of Contacts Synchronizer is limited to synchronizing 25 contacts. Go to http://www.vendor.example/sync to register your copy. Thank you for trying Contacts Synchronizer.", MsgBoxStyle.Information, "Contacts Synchronizer")
                Exit While
            End If

            ' Fetching an item that cannot be cast to ContactItem raises error 13 (type mismatch).
            ' The inner loop keeps calling GetNext while that error number stands, so such items
            ' are passed over.
            On Error Resume Next
            olContact = fromItems.GetNext
            While Err.Number = 13
                olContact = fromItems.GetNext
                On Error GoTo -1
            End While
            On Error GoTo 0
        End While

        ' Logs off before the references are dropped. Dropping them does not by itself close
        ' Outlook.
        olNs.Logoff()

        olApp = Nothing
        olNs = Nothing
        fromItems = Nothing
        olContact = Nothing
        olContactCopy = Nothing

        lblStatus.Text = "Ready"
        lblStatus.Refresh()
        ' Undoes the Me.Enabled = False set at the start, which blocked clicks while the run was
        ' going on.
        Me.Enabled = True
        Me.Refresh()
        MsgBox("Done synchronizing.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Contacts Synchronizer")

    End Sub
#End Region

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bolDebug = False

        ' Must run before the registeredTo test below, which reads the value it sets.
        checkRegistered()

        Dim frm As frmAbout = New frmAbout
        If registeredTo = "" Then
            ' When unregistered, opens the registration page in the default browser and then shows
            ' About on top, modally, so loading waits until it is closed.
            System.Diagnostics.Process.Start("http://www.vendor.example/sync")
            frm.TopMost = True
            frm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Declared with no return type and returns no value. Callers rely only on its effect, which
    ''' sets registeredTo to empty.
    ''' </summary>
    Public Function checkRegistered()

        registeredTo = ""

    End Function

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        ' Shows the form again after it has been hidden.
        Me.Visible = True
    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        Dim frm As frmAbout = New frmAbout
        ' ShowDialog is modal, so the lines after it run only once the About form is closed.
        frm.ShowDialog()

        Dim about As String
        about = "Contacts Syncronizer" & vbCr & vbCr
        about = about & "Copyright (c) 2004-2005 John Sample" & vbCr & vbCr
        about = about & "Contacts Syncronizer is provided as shareware. This copy is UNLICENSED. " & vbCr
        about = about & "Visit http://www.vendor.example/ContactsSyncronizer to register your copy." & vbCr & vbCr


    End Sub

    Private Sub chkReplaceZero_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReplaceZero.CheckedChanged
        ' Keeps the prefix box editable only while replacement is on. replaceZero tests the check
        ' box itself, not whether the text box is enabled.
        If Me.chkReplaceZero.Checked = False Then
            Me.txtReplaceZero.Enabled = False
        Else
            Me.txtReplaceZero.Enabled = True
        End If
    End Sub

    Private Sub optOutlook_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOutlook.CheckedChanged
        ' CheckedChanged fires for both the option being set and the one being cleared; this test
        ' limits the update to the selected one. It changes only the labels, not the folder used
        ' for copying.
        If Me.optOutlook.Checked Then
            Me.lblFromFolder.Text = "Folder"
            Me.txtFromFolder.Text = "Default Outlook Contacts Folder"
        End If
    End Sub

    Private Sub optNotes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNotes.CheckedChanged
        If Me.optNotes.Checked Then
            Me.lblFromFolder.Text = "Database"
            Me.txtFromFolder.Text = "names.nsf"
        End If
    End Sub

    Private Sub NotifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick

    End Sub

    ''' <summary>
    ''' Main copy routine behind the Start button. Any failure jumps to ErrorHandler, which reports
    ''' it and then resumes at the next statement, so the run carries on past errors.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Me.Enabled = False
        Me.Refresh()

        On Error GoTo ErrorHandler

        lblStatus.Text = "Connecting to Outlook..."
        lblStatus.Refresh()
        If bolDebug = True Then MsgBox("Operation 1: Starting...")
        Dim olApp As Microsoft.Office.Interop.Outlook.Application = New ApplicationClass
        If bolDebug = True Then MsgBox("Operation 1: Started successfully.")

        lblStatus.Text = "Outlook login..."
        lblStatus.Refresh()
        If bolDebug = True Then MsgBox("Operation 2a: Starting...")
        Dim olNs As Microsoft.Office.Interop.Outlook.NameSpace = olApp.GetNamespace("MAPI")
        If bolDebug = True Then MsgBox("Operation 2b: Starting...")
        ' Logs on with no profile name or password, shows no logon dialog, and starts a new
        ' session.
        olNs.Logon(, , False, True)
        If bolDebug = True Then MsgBox("Operation 2: Started successfully.")

        Dim fromFolder As MAPIFolder
        Dim toFolder As MAPIFolder
        Dim toFolderName As String = Me.txtToFolder.Text

        lblStatus.Text = "Deleting old Outlook to-folder..."
        lblStatus.Refresh()
        If bolDebug = True Then MsgBox("Operation 3: Starting...")
        ' toFolder first holds the default Contacts folder, which serves as the parent for
        ' deleting and recreating the target.
        toFolder = olNs.GetDefaultFolder(OlDefaultFolders.olFolderContacts)
        If bolDebug = True Then MsgBox("Operation 3: Started successfully.")
        ' Resume Next lets a missing target folder be ignored; the next line restores the error
        ' handler for the remaining steps.
        On Error Resume Next
        toFolder.Folders.Item(toFolderName).Delete()
        On Error GoTo ErrorHandler
        lblStatus.Text = "Creating Outlook to-folder..."
        lblStatus.Refresh()
        If bolDebug = True Then MsgBox("Operation 4: Starting...")
        toFolder = toFolder.Folders.Add(toFolderName, OlDefaultFolders.olFolderContacts)
        If bolDebug = True Then MsgBox("Operation 4: Started successfully.")

        Dim fromItems As Microsoft.Office.Interop.Outlook.Items
        Dim olContactCopy As ContactItem
        Dim fromFolderName As String = Me.txtFromFolder.Text

        lblStatus.Text = "Connecting to Outlook from-folder..."
        lblStatus.Refresh()
        If bolDebug = True Then MsgBox("Operation 5: Starting...")
        ' Items of the source folder do not include items in its subfolders, so contacts in the
        ' newly made target are not read back as sources.
        fromFolder = olNs.GetDefaultFolder(OlDefaultFolders.olFolderContacts)
        fromItems = fromFolder.Items
        If bolDebug = True Then MsgBox("Operation 5: Started successfully.")

        'GET CONTACTS
        Dim category As String = Me.txtCategory.Text
        Dim include As Boolean = Me.optInclude.Checked
        Dim cnt As Long
        cnt = 0

        ' Declared as Object and bound late so that items other than contacts can be held without
        ' a cast error and then screened by TypeName.
        Dim olContact As Object
        If bolDebug = True Then MsgBox("Operation 6: Starting...")
        olContact = fromItems.GetFirst
        If bolDebug = True Then MsgBox("Operation 6: Started successfully.")

        While Not olContact Is Nothing
            'SKIP THIS ITEM IF IT IS NOT OF TYPE "ContactItem"
            If TypeName(olContact) <> "ContactItem" Then
                ' Items that are not contacts are skipped and do not count toward the cap.
                lblStatus.Text = "Skipping - not contact"
                lblStatus.Refresh()
            Else
                lblStatus.Text = "Reading " & olContact.FullName & "..."
                lblStatus.Refresh()
                ' With category "Work", Categories "Work, Family" gives InStr 1, so the contact is
                ' copied in include mode and skipped in exclude mode. A contact with no categories
                ' counts as not containing the text.
                If (include And Not InStr(olContact.Categories, category) = 0) Or _
                (Not include And InStr(olContact.Categories, category) = 0) Then

                    'REGISTRATION
                    cnt = cnt + 1

                    lblStatus.Text = "Copying " & olContact.FullName & "..."
                    lblStatus.Refresh()
                    olContactCopy = toFolder.Items.Add(OlItemType.olContactItem)
                    olContactCopy.FullName = olContact.FullName
                    'PHONE NUMBERS
                    If Me.chkSyncPhone.Checked = True Then
                        olContactCopy.BusinessTelephoneNumber = replaceZero(olContact.BusinessTelephoneNumber)
                        olContactCopy.HomeTelephoneNumber = replaceZero(olContact.HomeTelephoneNumber)
                        olContactCopy.MobileTelephoneNumber = replaceZero(olContact.MobileTelephoneNumber)
                        ' Besides the other three numbers, this routine also copies the Other
                        ' number, again through replaceZero.
                        olContactCopy.OtherTelephoneNumber = replaceZero(olContact.OtherTelephoneNumber)
                    End If
                    'EMAIL
                    If Me.chkSyncEmail.Checked = True Then
                        olContactCopy.Email1Address = olContact.Email1Address
                    End If
                    'ADDRESS
                    If Me.chkSyncAddress.Checked = True Then
                        olContactCopy.CompanyName = olContact.CompanyName
                        olContactCopy.Title = olContact.Title
                        olContactCopy.BusinessAddressCity = olContact.BusinessAddressCity
                        olContactCopy.BusinessAddressCountry = olContact.BusinessAddressCountry
                        olContactCopy.BusinessAddressPostOfficeBox = olContact.BusinessAddressPostOfficeBox
                        olContactCopy.BusinessAddressPostalCode = olContact.BusinessAddressPostalCode
                        olContactCopy.BusinessAddressState = olContact.BusinessAddressState
                        olContactCopy.BusinessAddressStreet = olContact.BusinessAddressStreet
                        olContactCopy.WebPage = olContact.WebPage
                    End If
                    'NOTES FIELD
                    If Me.chkSyncNotes.Checked = True Then
                        olContactCopy.Body = olContact.Body
                    End If

                    olContactCopy.Save()

                End If

                'UNREGISTERED COPY IS LIMITED TO SYNCRONIZING 10 CONTACTS
                If registeredTo = "" And cnt >= 10 Then
                    ' The test runs after each contact, copied or not, so at most 10 copies are
                    ' made before the loop exits to logoff.
                    MsgBox("This unregistered copy of Contacts Synchronizer is limited to synchronizing 10 contacts. Go to http://www.vendor.example/sync to register your copy. Thank you for trying Contacts Synchronizer.", MsgBoxStyle.Information, "Contacts Synchronizer")
                    Exit While
                End If

            End If

            ' GetNext returns Nothing after the last item, which ends the loop.
            olContact = fromItems.GetNext
        End While

        olNs.Logoff()

        olApp = Nothing
        olNs = Nothing
        fromItems = Nothing
        olContact = Nothing
        olContactCopy = Nothing

        lblStatus.Text = "Ready"
        lblStatus.Refresh()
        Me.Enabled = True
        Me.Refresh()
        MsgBox("Done synchronizing.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Contacts Synchronizer")

        ' Keeps the success path from falling through into the error handler.
        Exit Sub
ErrorHandler:
        ' Erl is 0 unless the failing statement carries a numeric label.
        MsgBox("ERROR: " & vbCrLf & _
        "Error num: " & Err.Number & vbCrLf & _
        "Error descr: " & Err.Description & vbCrLf & _
        "Line num: " & Err.Erl)
        ' Goes on with the statement after the one that failed. If an early step such as creating
        ' the folder failed, later steps that use its result may fail too, and each failure shows
        ' its own box.
        Resume Next
    End Sub
End Class
