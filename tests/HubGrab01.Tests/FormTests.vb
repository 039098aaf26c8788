Imports HubGrab01

''' <summary>
''' xUnit creates this class once per test, so each test gets its own shown frmMain, which Dispose
''' tears down afterwards.
''' </summary>
Public Class FormTests
    Implements IDisposable

    Private ReadOnly form As New frmMain

    Public Sub New()
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ''' <summary>Runs action on the first open form of type T once it is shown, e.g. to close a
    ''' dialog that the form opens with ShowDialog.</summary>
    Friend Shared Sub WhenOpen(Of T As Form)(ByVal action As Action(Of T), Optional ByVal typeName As String = Nothing)
        ' Polls every 50 ms on the UI thread. A Windows Forms timer ticks whenever messages are
        ' pumped, including inside a modal ShowDialog loop, so the action can run while the caller
        ' is still blocked.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                ' typeName filters on the runtime type's simple name, so T can stay Form while
                ' still picking a dialog class that cannot be named at compile time.
                Dim dialog = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) typeName Is Nothing OrElse f.GetType().Name = typeName)
                ' Waiting for Visible skips a dialog that exists but is not yet shown. Disposing
                ' the timer before the action makes it fire at most once, even if the action pumps
                ' messages.
                If dialog IsNot Nothing AndAlso dialog.Visible Then
                    timer.Dispose()
                    action(dialog)
                End If
            End Sub
        timer.Start()
    End Sub

    <Fact>
    Sub StartShowsGoogleAndTheBrowsers()
        Assert.True(form.GoogleToolStripMenuItem.Checked)
        Assert.Equal({"Browser", "Search Engine", "Login"}, form.cbBrowser.Items.Cast(Of String)())
        Assert.Equal("Login", form.cbBrowser.SelectedItem)
        Assert.True(form.wbAllHubs.Visible)
        Assert.False(form.wbSearchEngine.Visible)
    End Sub

    <Fact>
    Sub BrowserComboShowsTheChosenBrowser()
        form.cbBrowser.SelectedItem = "Search Engine"
        Assert.True(form.wbSearchEngine.Visible)
        Assert.False(form.wbAllHubs.Visible)
        Assert.False(form.wbInCodeVisible.Visible)
    End Sub

    <Fact>
    Sub SearchEngineMenuMovesTheCheckMark()
        form.YahooToolStripMenuItem.PerformClick()
        Assert.True(form.YahooToolStripMenuItem.Checked)
        Assert.False(form.GoogleToolStripMenuItem.Checked)
        form.GooglecoinToolStripMenuItem.PerformClick()
        Assert.True(form.GooglecoinToolStripMenuItem.Checked)
        Assert.False(form.YahooToolStripMenuItem.Checked)
        form.GoogleToolStripMenuItem.PerformClick()
        Assert.True(form.GoogleToolStripMenuItem.Checked)
        Assert.False(form.GooglecoinToolStripMenuItem.Checked)
    End Sub

    <Fact>
    Sub ConfigurationChangesTheSetting()
        ' The form's start-up leaves the setting on, so this holds before the dialog changes it.
        Assert.True(config.UseBlackleInsteadOfGoogle)
        ' This must be armed before the click, because PerformClick blocks in ShowDialog until the
        ' handler presses OK.
        WhenOpen(Of frmConfig)(Sub(dialog)
                                    Assert.True(dialog.chkUseBlackle.Checked)
                                    dialog.chkUseBlackle.Checked = False
                                    dialog.cmdOK.PerformClick()
                                End Sub)
        form.ConfigurationToolStripMenuItem.PerformClick()
        Assert.False(config.UseBlackleInsteadOfGoogle)
    End Sub

    <Fact>
    Sub AboutShowsTheTitle()
        form.AboutToolStripMenuItem.PerformClick()
        ' The box is found open right after the click returns, so it is shown modeless, and Single
        ' fails if two were opened.
        Dim about = Application.OpenForms.OfType(Of AboutBox)().Single()
        Assert.Equal("Keyword Processor", about.lblTitle.Text)
        about.cmdOK.PerformClick()
        Assert.Empty(Application.OpenForms.OfType(Of AboutBox)())
    End Sub

    <Fact>
    Sub ExitClosesTheWindow()
        form.ExitToolStripMenuItem.PerformClick()
        ' Pumps pending messages so the close started by Exit has taken effect before Visible is
        ' read.
        Application.DoEvents()
        Assert.False(form.Visible)
    End Sub
End Class
