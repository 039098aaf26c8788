Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Threading
Imports HubGrab01
Imports HubWeb

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The jobs that load pages, each run through frmMain against the stand-in web, which
''' serves hub files of the test's own from a temporary folder that is also the current folder.
''' The signed-in author is "me".</summary>
Public Class WebJobTests
    Implements IDisposable

    ''' <summary>
    ''' A random scratch folder that also becomes the current folder, so the relative file names the
    ''' form writes and the tests read all land here.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly hubFolder As String = Path.Combine(folder, "hubs")
    ''' <summary>
    ''' Restored in Dispose. The current folder is process-wide, which is one reason test
    ''' parallelization is turned off.
    ''' </summary>
    Private ReadOnly oldFolder As String = Environment.CurrentDirectory
    Private ReadOnly web As StandInWeb
    Private ReadOnly form As New frmMain

    Public Sub New()
        Directory.CreateDirectory(hubFolder)
        Environment.CurrentDirectory = folder
        ' The browser control posts DocumentCompleted through SynchronizationContext.Current.
        ' Installing a Windows Forms context makes those callbacks run on this thread whenever
        ' WaitUntil pumps messages.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim port As Integer = FreePort()
        web = New StandInWeb(port, hubFolder, "me")
        ' WebClient uses WebRequest.DefaultWebProxy, so every page the form fetches goes to the
        ' local StandInWeb on this port, whatever host it names.
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", port)
        ' Two hubs by the signed-in author "me" and one by another author. The search test adds
        ' more.
        WriteHub("My-Java-Hub", "me", "java, inheritance", "Inheritance in Java.")
        WriteHub("My-Tea-Hub", "me", "green tea", "Brewing green tea.")
        WriteHub("Their-Garden-Hub", "someone", "roses, garden", "Roses need sun.")
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        web.Dispose()
        Environment.CurrentDirectory = oldFolder
        ' The recursive delete removes the hubs and every file the test wrote.
        Directory.Delete(folder, True)
    End Sub

    Private Shared Function FreePort() As Integer
        ' Port 0 asks the OS for a free loopback port. The probe is stopped so the server can
        ' listen on that port.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    Private Sub WriteHub(ByVal name As String, ByVal author As String, ByVal tags As String, ByVal text As String)
        ' Writes the header format Hub.Load reads. The title is the name with dashes as spaces,
        ' e.g. My-Java-Hub gives "My Java Hub", followed by a blank line and the text.
        File.WriteAllText(Path.Combine(hubFolder, name & ".txt"), "Title: " & name.Replace("-", " ") & vbLf & "Author: " & author & vbLf & "Tags: " & tags & vbLf & vbLf & text)
    End Sub

    ''' <summary>Lets the form's browsers finish: spins until the condition holds.</summary>
    Private Shared Sub WaitUntil(ByVal condition As Func(Of Boolean))
        ' The 20-second cap makes a page that never completes fail the test instead of hanging it.
        Dim deadline As Date = Now.AddSeconds(20)
        Do Until condition() OrElse Now > deadline
            ' DoEvents runs the posted DocumentCompleted callbacks and any WhenOpen timers while
            ' waiting.
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        ' Checks again after the loop so that a timeout shows up as a failed assertion.
        Assert.True(condition(), "timed out")
    End Sub

    ''' <summary>Raises a control's protected event, e.g. "OnDoubleClick", as a user's click does.</summary>
    Private Shared Sub Raise(ByVal control As Control, ByVal onEvent As String)
        ' Invokes the protected On… method of Control by reflection, which raises the event to the
        ' form's handlers as a user action would.
        GetType(Control).GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>Closes the next message box once it shows and gives its text.</summary>
    Private Shared Function AnswerMessageBox() As Func(Of String)
        Dim text As String = Nothing
        ' Matched by the runtime class name MessageBoxForm. The text is read from the private
        ' msgbox_text field, because the box exposes it no other way.
        FormTests.WhenOpen(Of Form)(Sub(box)
                                        text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                                        box.Close()
                                    End Sub, "MessageBoxForm")
        ' Returns a getter rather than the text, because the box is answered only later, during
        ' the call that shows it. Read it after that call returns.
        Return Function() text
    End Function

    ''' <summary>Closes the next file dialog once it shows: OK accepts the FileName that the test
    ''' set, any other result cancels.</summary>
    Private Shared Sub CloseFileDialog(Optional ByVal result As DialogResult = DialogResult.OK)
        FormTests.WhenOpen(Of Form)(Sub(dialog)
                                        ' AcceptButton is the dialog's OK, so clicking it keeps
                                        ' the FileName the test preset. Close cancels instead.
                                        If result = DialogResult.OK Then dialog.AcceptButton.PerformClick() Else dialog.Close()
                                    End Sub, "DialogForm")
    End Sub

    Private Sub ReadKeywords(ByVal hub As String)
        form.txtURL.Text = "http://hubpages.com/hub/" & hub
        form.cmdCheck.PerformClick()
        ' The hub page loads asynchronously, and reading counts as finished once the status label
        ' is hidden again.
        WaitUntil(Function() Not form.lblStatus.Visible)
    End Sub

    <Fact>
    Sub ReadKeywordsFromOwnHub()
        ReadKeywords("My-Java-Hub")
        ' The tags come back in their order in the hub file.
        Assert.Equal({"java", "inheritance"}, form.lbKeywords.Items.Cast(Of String)())
    End Sub

    <Fact>
    Sub ReadKeywordsFromAnotherAuthorsHubOnlyAfterTheSwitch()
        ' Armed before the read, because the error box shows during it.
        Dim message = AnswerMessageBox()
        ReadKeywords("Their-Garden-Hub")
        ' The hub by "someone" is served with the public tag list instead of the tag-edit part, so
        ' the first read fails.
        Assert.StartsWith("Error scanning for keywords: ", message())
        Assert.Empty(form.lbKeywords.Items)
        ' Per this test's name, the double-click is the switch to reading another author's tag
        ' list.
        Raise(form.txtURLPrompt, "OnDoubleClick")
        ReadKeywords("Their-Garden-Hub")
        Assert.Equal({"roses", "garden"}, form.lbKeywords.Items.Cast(Of String)())
        ' A page without the tag list leaves the list empty.
        ReadKeywords("Gone-Hub")
        ' Gone-Hub has no file, so the server answers 404 and the list ends up empty.
        Assert.Empty(form.lbKeywords.Items)
    End Sub

    <Fact>
    Sub ReadKeywordsAsksForAURL()
        ' A URL of only a space counts as missing.
        form.txtURL.Text = " "
        Dim message = AnswerMessageBox()
        form.cmdCheck.PerformClick()
        Assert.StartsWith("Please enter a URL", message())
    End Sub

    <Theory>
    <InlineData("custom search")>
    <InlineData("Google")>
    <InlineData("Yahoo")>
    Sub ScanSearchEngineForKeywords(ByVal engine As String)
        ' Eleven hubs rank above My-Java-Hub for "inheritance", none for "java".
        For i As Integer = 1 To 11
            ' "inheritance" occurs three times in each of these hubs and twice in My-Java-Hub (tag
            ' and text). My-Java-Hub therefore ranks twelfth and falls off the ten-result page,
            ' while "java" matches only My-Java-Hub.
            WriteHub("Other-Hub-" & i, "someone", "classes", "inheritance inheritance inheritance")
        Next
        ReadKeywords("My-Java-Hub")
        ' config is a module, so this change outlives the test. It switches Google searches from
        ' the custom-search link to plain search.
        If engine = "Google" Then config.UseBlackleInsteadOfGoogle = False
        If engine = "Yahoo" Then form.YahooToolStripMenuItem.PerformClick()
        Dim message = AnswerMessageBox()
        ' Processing ends with a summary message box, which AnswerMessageBox closes and captures.
        form.cmdProcessKeywords.PerformClick()
        Assert.Equal({"Found on first page: java", "Not found: inheritance"}, form.lbKeywordHits.Items.Cast(Of String)())
        ' The summary names the engine's host: yahoo.com for Yahoo, google.com for both Google
        ' paths.
        Assert.EndsWith("2 keywords were checked, 1 was found on the first page of " & If(engine = "Yahoo", "yahoo.com", "google.com"), message())
    End Sub

    <Fact>
    Sub DownloadAllHubTitlesThenPickOne()
        ' Another browser is chosen first, so the final assert shows that downloading switches the
        ' combo back to Login.
        form.cbBrowser.SelectedItem = "Browser"
        form.cmdDownloadAllHubs.PerformClick()
        ' The button is expected to be re-enabled once downloading finishes.
        WaitUntil(Function() form.cmdDownloadAllHubs.Enabled)
        ' Only the signed-in author's hubs appear, by name in file-name order. Their-Garden-Hub is
        ' left out.
        Assert.Equal({"My-Java-Hub", "My-Tea-Hub"}, form.lbAllHubs.Items.Cast(Of String)())
        Assert.Equal("Login", form.cbBrowser.SelectedItem)
        form.lbAllHubs.SelectedIndex = 1
        ' Clicking a listed hub puts its full address into the URL box.
        Raise(form.lbAllHubs, "OnClick")
        Assert.Equal("http://hubpages.com/hub/My-Tea-Hub", form.txtURL.Text)
    End Sub

    <Fact>
    Sub SaveAndLoadHubList()
        form.lbAllHubs.Items.AddRange({"b-hub", "a-hub"})
        form.sfdHubList.FileName = Path.Combine(folder, "HubList.txt")
        CloseFileDialog()
        form.SaveToolStripMenuItem.PerformClick()
        Assert.Equal({"b-hub", "a-hub"}, File.ReadAllLines("HubList.txt"))
        form.lbAllHubs.Items.Add("c-hub")
        ' Cancelling leaves the file as it was, even though the list has gained c-hub.
        CloseFileDialog(DialogResult.Cancel)
        form.SaveToolStripMenuItem.PerformClick()
        Assert.Equal({"b-hub", "a-hub"}, File.ReadAllLines("HubList.txt"))
        form.lbAllHubs.Items.Clear()
        form.ofdHubList.FileName = Path.Combine(folder, "HubList.txt")
        CloseFileDialog()
        form.FromFileToolStripMenuItem1.PerformClick()
        ' The loaded list comes back sorted, unlike the saved file's order.
        Assert.Equal({"a-hub", "b-hub"}, form.lbAllHubs.Items.Cast(Of String)())
    End Sub

    <Fact>
    Sub DownloadAndSaveAllKeywordsToFiles()
        form.lbAllHubs.Items.AddRange({"My-Java-Hub", "My-Tea-Hub"})
        ' No dialog opens here. Each listed hub's keywords go to NAME.txt in the current folder,
        ' one per line.
        form.SaveAllToFilesToolStripMenuItem.PerformClick()
        Assert.Equal({"java", "inheritance"}, File.ReadAllLines("My-Java-Hub.txt"))
        Assert.Equal({"green tea"}, File.ReadAllLines("My-Tea-Hub.txt"))
    End Sub

    <Fact>
    Sub CheckAllKeywordsOnAllHubs()
        ' The hub list and one keyword file per hub are the inputs, all read from the current
        ' folder.
        File.WriteAllLines("HubList.txt", {"My-Java-Hub", "My-Tea-Hub"})
        File.WriteAllLines("My-Java-Hub.txt", {"roses", "java"})
        File.WriteAllLines("My-Tea-Hub.txt", {"green tea"})
        form.ofdHubList.FileName = Path.Combine(folder, "HubList.txt")
        CloseFileDialog()
        form.CheckAllKeywordsOnAllHubsToolStripMenuItem.PerformClick()
        ' Results land in Results/"NAME results.txt", with found lines before not-found ones
        ' whatever the input order.
        Assert.Equal({"Found on first page: java", "Not found: roses"}, File.ReadAllLines("Results/My-Java-Hub results.txt"))
        Assert.Equal({"Found on first page: green tea"}, File.ReadAllLines("Results/My-Tea-Hub results.txt"))
    End Sub

    <Fact>
    Sub CheckIndexingOfAllHubs()
        form.lbAllHubs.Items.AddRange({"My-Java-Hub", "Gone-Hub"})
        form.mnuCheckIndexingOfAllHubsToolStripMenuItem.PerformClick()
        ' Each hub's address is searched as the query. It matches My-Java-Hub's own address, while
        ' Gone-Hub has no file and so no result.
        Assert.Equal({"http://www.google.com/search?hl=en&source=hp&q=http://hubpages.com/hub/My-Java-Hub Found in index",
                      "http://www.google.com/search?hl=en&source=hp&q=http://hubpages.com/hub/Gone-Hub NOT found in index"},
                     form.lbKeywordHits.Items.Cast(Of String)())
    End Sub
End Class
