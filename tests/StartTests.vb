Imports System.Windows.Forms
Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub StartShowsTheAboutDialogOnTopWhileUnregistered()
        ' With no steps the run ends as soon as the window is shown, so any dialog recorded was
        ' opened at startup.
        Dim h = Harness.Run()
        Assert.Equal(1, h.Dialogs.Count)
        Assert.StartsWith("frmAbout (on top): ", h.Dialogs(0))
        Assert.Contains("This copy is UNLICENSED.", h.Dialogs(0))
    End Sub

    <Fact>
    Public Sub AboutButtonShowsTheAboutDialog()
        Dim h = Harness.Run(Sub(x) x.Find(Of Button)("btnAbout").PerformClick())
        ' Dialogs(0) is still the startup dialog; the click's dialog is Dialogs(1), and it is
        ' expected without the " (on top)" mark.
        Assert.Equal(2, h.Dialogs.Count)
        Assert.StartsWith("frmAbout: ", h.Dialogs(1))
        Assert.Contains("Visit http://www.vendor.example/ContactsSyncronizer to register your copy.", h.Dialogs(1))
    End Sub

    <Fact>
    Public Sub TrayMenuOpensTheWindow()
        Dim icon As NotifyIcon = Nothing
        Dim shown As Boolean
        Harness.Run(Sub(h)
                        ' NotifyIcon1 is not public, so it is read through reflection. The window
                        ' is hidden first so that Visible being True afterwards can only come from
                        ' the menu item.
                        icon = h.Form.GetType().GetProperty("NotifyIcon1", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(h.Form)
                        h.Form.Visible = False
                        icon.ContextMenu.MenuItems(0).PerformClick()
                        shown = h.Form.Visible
                    End Sub)
        Assert.True(icon.Visible)
        Assert.True(shown)
    End Sub
End Class
