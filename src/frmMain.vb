' Reads a hub page's keyword tags in an embedded Gecko browser, searches each keyword on the
' chosen search engine, and records whether the hub's URL shows up on the first results page.
' Three browsers share the work: wbAllHubs loads the hub list, wbInCodeVisible loads one hub and
' feeds ScanForKeywords from its DocumentCompleted event, and wbSearchEngine runs queries whose
' DocumentCompleted handler scores each result. Navigation is asynchronous, so batch loops set
' blnWaitForGoogle or blnWaitForHubPages and spin on Application.DoEvents until the matching
' completion handler clears the flag. Shared fields such as strKeywordGlobal, wbSearchEngineMode
' and currentSearchEngine must be set before a navigation starts, because the handler reads them
' when the page arrives. Hub lists, keyword lists and scan results can be saved to and loaded from
' text files.
Imports Skybound.Gecko

Public Class frmMain
    ''' <summary>
    ''' unknown = 0 is what an unset currentSearchEngine holds, and ScanForSearchEngineLinks throws
    ''' on it; frmMain_Load sets google at startup so this never reaches a search by default.
    ''' </summary>
    Enum enumSearchEngine
        unknown = 0
        google = 1
        yahoo = 2
        google_IN = 3
    End Enum
    Public tagTarget As String = "delete tag"
    ''' <summary>
    ''' Keyword of the query in flight, set by ScanForSearchEngineLinks just before navigating and
    ''' read by wbSearchEngine_DocumentCompleted to label the hit or miss line.
    ''' </summary>
    Dim strKeywordGlobal As String
    ''' <summary>
    ''' True while a search page is loading; wbSearchEngine_DocumentCompleted sets it False, which
    ''' releases the DoEvents wait loops in ProcessKeywords and CheckIndexingOfAllHubs.
    ''' </summary>
    Dim blnWaitForGoogle As Boolean
    ''' <summary>
    ''' Hub entries in lbAllHubs and the keyword file names are bare subpaths; this prefix is
    ''' prepended to build the full URL, so an entry "my-hub" becomes strPathPrefix &amp; "my-hub".
    ''' </summary>
    Dim strPathPrefix As String = "http://hubpages.com/hub/"
    ''' <summary>
    ''' Reset by ProcessKeywords, incremented in wbSearchEngine_DocumentCompleted and reported in
    ''' the message from cmdProcessKeywords_Click.
    ''' </summary>
    Dim intHitCount As Integer = 0
    Dim intTotalKeywordCount As Integer = 0
    ''' <summary>
    ''' Display name of the engine, used only in the completion message.
    ''' </summary>
    Dim strCurrentSearchEngine As String
    ''' <summary>
    ''' Set True before wbInCodeVisible navigates in DownloadAndSaveAllKeywords; cleared by
    ''' wbInCodeVisible_DocumentCompleted only after ScanForKeywords has refilled lbKeywords.
    ''' </summary>
    Dim blnWaitForHubPages As Boolean = False
    Enum enumSearchEngineMode
        URLSearch = 0
        KeywordSearch = 1
    End Enum
    ''' <summary>
    ''' Tells wbSearchEngine_DocumentCompleted how to read the page: KeywordSearch looks for the hub
    ''' URL in the results, URLSearch looks for the no-results text.
    ''' </summary>
    Dim wbSearchEngineMode As enumSearchEngineMode
    ''' <summary>
    ''' Only set True by double-clicking txtURLPrompt, and nothing shown resets it; it enables the
    ''' fallback in ScanForKeywords that collects every tag on the page.
    ''' </summary>
    Dim blnSearchOtherUsers As Boolean = False
    Dim currentSearchEngine As enumSearchEngine

    ''' <summary>
    ''' Only starts the page load; the keyword list is filled later by
    ''' wbInCodeVisible_DocumentCompleted, so lbKeywords is made visible here while it is still
    ''' empty.
    ''' </summary>
    Private Sub cmdCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheck.Click
        If txtURL.Text.Trim.Length > 0 Then
            DisplayStatus("Reading keywords from hub...")
            lbKeywordHits.Items.Clear()
            lbKeywords.Visible = False
            lbKeywords.Items.Clear()
            ' Lets the cleared lists and the status label repaint before the navigation begins.
            Application.DoEvents()
            Try
                wbInCodeVisible.Navigate(txtURL.Text)

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
                HideStatus()
            End Try
            lbKeywords.Visible = True
        Else
            MsgBox("Please enter a URL into the URL text box or click on a hub.", MsgBoxStyle.Critical)
        End If

    End Sub


    ''' <summary>
    ''' Runs one search per keyword in lbKeywords and blocks, while pumping messages, until the
    ''' completion handler has recorded that keyword, so hits are appended one at a time in keyword
    ''' order. An empty keyword list makes no searches and leaves both counters at zero.
    ''' </summary>
    Private Sub ProcessKeywords(ByVal strURL As String)
        Dim intLoop As Integer
        Dim strCurrentKeyword As String
        lbKeywordHits.Items.Clear()
        'Googles that data
        intHitCount = 0
        intTotalKeywordCount = 0
        For intLoop = 1 To lbKeywords.Items.Count
            strCurrentKeyword = lbKeywords.Items(intLoop - 1)
            ' Rewritten on each pass because wbSearchEngine_DocumentCompleted reads the URL to
            ' look for from txtURL, not from strURL.
            txtURL.Text = strURL
            ScanForSearchEngineLinks(strCurrentKeyword, strURL)
            'Wait for Google
            Do While blnWaitForGoogle = True
                Application.DoEvents()
            Loop
        Next
        lbKeywordHits.Visible = True
        ' Plain ascending text sort; "Found on first page: ..." lines land before "Not found: ..."
        ' lines because "F" sorts before "N".
        Bubble_Sort(lbKeywordHits, True)
    End Sub

    ''' <summary>
    ''' Builds the query URL for currentSearchEngine, records the keyword and mode, raises the wait
    ''' flag and starts the search. The flag must be set before Navigate, since the completion
    ''' handler is what clears it.
    ''' </summary>
    Private Sub ScanForSearchEngineLinks(ByVal strKeyword As String, ByVal HubPagesLink As String)
        Dim strGoogleLink As String = ""
        Select Case currentSearchEngine
            Case enumSearchEngine.google
                strCurrentSearchEngine = "google.com"
                If config.UseBlackleInsteadOfGoogle Then
                    ' WebUtility.UrlEncode already turns spaces into "+", so "red apple" becomes
                    ' "red+apple" and the GlobalReplace pass finds no spaces left.
                    strGoogleLink = "http://www.google.com/cse?cx=YOUR_CSE_ID&cof=FORID:1&q=" + _
GlobalReplace(System.Net.WebUtility.UrlEncode(strKeyword), "+")
                Else
                    strGoogleLink = "http://www.google.com/search?hl=en&q=" + _
                   GlobalReplace(System.Net.WebUtility.UrlEncode(strKeyword), "+") + _
                   "&aq=f&oq=&aqi=&fp=0k1C0PXk7Hc"


                    End If
            Case enumSearchEngine.yahoo
                strCurrentSearchEngine = "yahoo.com"
                strGoogleLink = "http://search.yahoo.com/search;_ylt=A0oGkwK74UdKIHYBPAxXNyoA?p=" + _
               GlobalReplace(System.Net.WebUtility.UrlEncode(strKeyword), "+") + _
               "&y=Search&fr=my-myy&fr2=sb-top&sao=1"
            Case enumSearchEngine.google_IN
                strCurrentSearchEngine = "google.co.in"
                strGoogleLink = "http://www.google.co.in/search?hl=en&q=" + _
              GlobalReplace(System.Net.WebUtility.UrlEncode(strKeyword), "+") + _
              "&btnG=Search&meta=&aq=f&oq="
            Case enumSearchEngine.unknown
                ' Thrown out of ProcessKeywords to its caller; inside CheckAllKeywordsOnAllHubs
                ' the empty Catch swallows it and that hub is skipped.
                Throw New Exception("ScanForSearchEngineLinks: Invalid Search Engine (" & currentSearchEngine & ")")
        End Select
        ' These three assignments must come before Navigate so the completion handler sees this
        ' keyword, the wait flag and the keyword-search mode.
        strKeywordGlobal = strKeyword
        blnWaitForGoogle = True
        wbSearchEngineMode = enumSearchEngineMode.KeywordSearch
        wbSearchEngine.Navigate(strGoogleLink)
    End Sub

    ''' <summary>
    ''' Replaces every space with strReplaceWith. String.Replace already replaces all occurrences in
    ''' one pass, so the result equals a single Replace call; e.g. "a b c" with "+" gives "a+b+c".
    ''' </summary>
    Private Function GlobalReplace(ByVal strKeyword As String, ByVal strReplaceWith As String) As String
        Dim intReplaceIteration As Integer

        GlobalReplace = strKeyword
        For intReplaceIteration = 1 To 1000
            GlobalReplace = GlobalReplace.Replace(" ", strReplaceWith)
        Next
    End Function
    ''' <summary>
    ''' Parses the body HTML of wbInCodeVisible into lbKeywords. The user's own tags follow the
    ''' "nav_tags_edit" marker, and each is an element whose id starts with "tagd_", with the
    ''' keyword text running from the next "&gt;" to the next "&lt;/a&gt;". For
    ''' id="tagd_5"&gt;seo&lt;/a&gt;, the "&gt;" is found, one is added, and Substring yields "seo".
    ''' </summary>
    Private Sub ScanForKeywords()

        Dim elementBody As GeckoElement
        Dim intStart As Integer
        Dim intEnd As Integer
        Dim intNewKeywordEndPosition As Integer
        Dim document As GeckoDocument = wbInCodeVisible.Document
        elementBody = document.Body
        Dim documentText As String = elementBody.InnerHtml
        ' Copies the raw HTML to txtHtml so the parsed source can be inspected on the form.
        txtHtml.Text = documentText

        lbKeywords.BackColor = Color.White
        Try
            'First search the current user's keywords (my keywords)
            lbKeywords.Items.Clear()
            intStart = 1
            'Find my keywords, prepare for skip later
            intStart = documentText.IndexOf("nav_tags_edit")
            'Find the first user's keyword
            intStart = documentText.IndexOf("id=""tagd_", intStart)
            'Keywords start after this:  >
            intStart = documentText.IndexOf(">", intStart)
            'Actual keyword begins after that point:   intStart + 1
            intStart = intStart + 1
            'Keywords end here
            intEnd = documentText.IndexOf("</a>", intStart)
            'Store keyword in list box
            lbKeywords.Items.Add(documentText.Substring(intStart, intEnd - intStart))

            'Get next keyword if any exist
            intStart = documentText.IndexOf("id=""tagd_", intStart)
            ' IndexOf returns -1 once no further "tagd_" id exists, which ends the loop; each
            ' search starts from the current keyword, so the match found is always a later tag.
            Do Until (intStart <= 0)
                'Keywords start after this:  >
                intStart = documentText.IndexOf(">", intStart)
                'Actual keyword begins after that point:   intStart + 1
                intStart = intStart + 1
                'Keywords end here
                intEnd = documentText.IndexOf("</a>", intStart)
                'Store keyword in list box
                lbKeywords.Items.Add(documentText.Substring(intStart, intEnd - intStart))

                'Get next keyword if any exist
                intStart = documentText.IndexOf("id=""tagd_", intStart)
            Loop
        Catch ex As Exception
            'No keywords were found belonging to this user so 
            If blnSearchOtherUsers Then
                'We searched for ALL KEYWORDS not just the current user's keywords
                lbKeywords.BackColor = Color.Aquamarine
                ' Fallback: intEnd is the first "</div>" after the nav_tags list, and anchors are
                ' collected while intStart stays before it. If the list is missing, intStart is -1
                ' and the loop is never entered.
                intStart = 1
                intStart = documentText.IndexOf("<ul id=""nav_tags"">")
                If intStart <> -1 Then intEnd = documentText.IndexOf("</div>", intStart)
                Do While ((intStart < intEnd) And (intStart <> -1))

                    intStart = documentText.IndexOf("a href=", intStart)
                    intStart = documentText.IndexOf(">", intStart)
                    intNewKeywordEndPosition = documentText.IndexOf("<", intStart)
                    ' Keyword text lies between the anchor's ">" and the next "<", trimmed of
                    ' surrounding whitespace.
                    lbKeywords.Items.Add(documentText.Substring(intStart + 1, intNewKeywordEndPosition - intStart - 1).Trim())
                    'Move start position forward
                    intStart = documentText.IndexOf("a href=", intNewKeywordEndPosition)

                Loop
            Else
                ' Reached only when the fallback is off, so a page with no own tags reports the
                ' parse exception instead.
                MsgBox("Error scanning for keywords: " & ex.Message, MsgBoxStyle.Critical)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Re-parses whatever page wbInCodeVisible already holds, without navigating.
    ''' </summary>
    Private Sub cmdCheckHtml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckHtml.Click
        ScanForKeywords()
    End Sub

    ''' <summary>
    ''' ProcessKeywords blocks until every search has completed, so the message reads the final
    ''' counters; IIf picks the verb, e.g. 1 hit gives "1 was found".
    ''' </summary>
    Private Sub cmdProcessKeywords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProcessKeywords.Click
        DisplayStatus("Checking search engine for keywords...")
        ProcessKeywords(txtURL.Text)
        MsgBox("Keyword Checking is complete for " & txtURL.Text & ". " & intTotalKeywordCount & " keywords were checked, " & intHitCount & IIf(intHitCount = 1, " was", " were") _
        & " found on the first page of " & strCurrentSearchEngine)
        HideStatus()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim AboutBox1 As New AboutBox
        AboutBox1.Show()
    End Sub

    ''' <summary>
    ''' Forces config.UseBlackleInsteadOfGoogle to True at every start, so Google searches use the
    ''' custom search URL until the configuration form changes it. The "Login" view shows wbAllHubs,
    ''' the browser that later loads the hub list page.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        config.UseBlackleInsteadOfGoogle = True
        currentSearchEngine = enumSearchEngine.google
        ShowBrowserWindows(True)
        wbSearchEngineMode = enumSearchEngineMode.KeywordSearch
        LoadBrowserComboBox()
        cbBrowser.SelectedItem = "Login"
        UpdateVisibleBrowser()
        ' Makes the first six characters of LinkLabel1 a link; the LinkClicked handler ignores
        ' that link data and opens its own fixed address.
        LinkLabel1.Links.Add(0, 6, "http://www.softwarevendor.example/donate.html")
    End Sub

    Private Sub YahooToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YahooToolStripMenuItem.Click
        currentSearchEngine = enumSearchEngine.yahoo
        ClearSearchEngineCheckMarks()
        YahooToolStripMenuItem.CheckState = CheckState.Checked
        GoogleToolStripMenuItem.CheckState = CheckState.Unchecked
    End Sub
    ''' <summary>
    ''' Unchecks all three engine menu items so that only the item checked afterwards shows as
    ''' selected.
    ''' </summary>
    Private Sub ClearSearchEngineCheckMarks()
        YahooToolStripMenuItem.CheckState = CheckState.Unchecked
        GoogleToolStripMenuItem.CheckState = CheckState.Unchecked
        GooglecoinToolStripMenuItem.CheckState = CheckState.Unchecked
    End Sub

    Private Sub GoogleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoogleToolStripMenuItem.Click
        ClearSearchEngineCheckMarks()
        GoogleToolStripMenuItem.CheckState = CheckState.Checked
        currentSearchEngine = enumSearchEngine.google
    End Sub

    Private Sub LoadAllHubsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadAllHubsFromInternet()
    End Sub
    ''' <summary>
    ''' Only starts the load; lbAllHubs is filled by wbAllHubs_DocumentCompleted when the page
    ''' arrives, which also replaces the "Loading..." placeholder cleared here.
    ''' </summary>
    Private Sub LoadAllHubsFromInternet()
        lbAllHubs.Items.Clear()
        wbAllHubs.Navigate("http://hubpages.com/my/hubs")
        lbAllHubs.Visible = True

    End Sub
    Private Sub wbInCodeVisible_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles wbInCodeVisible.Click
        wbInCodeVisible.BringToFront()
    End Sub

    ''' <summary>
    ''' Parses first and clears the flag afterwards, so DownloadAndSaveAllKeywords resumes only once
    ''' lbKeywords holds the new page's tags.
    ''' </summary>
    Private Sub wbInCodeVisible_DocumentCompleted(ByVal sender As Object, ByVal e As System.EventArgs) Handles wbInCodeVisible.DocumentCompleted
        ScanForKeywords()
        blnWaitForHubPages = False
        HideStatus()
    End Sub

    Private Sub wbAllHubs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles wbAllHubs.Click
        wbAllHubs.BringToFront()
    End Sub

    ''' <summary>
    ''' Scrapes hub subpaths from the hub list page: each entry starts with the "reduce" table cell,
    ''' followed by a link beginning &lt;a href="/hub/. Traced on &lt;a href="/hub/my-hub"&gt;, the
    ''' link start p plus 8 lands on the opening quote, the search for the quote-and-bracket finds
    ''' the closing one, and p plus 14 is the first subpath character, giving "my-hub".
    ''' </summary>
    Private Sub wbAllHubs_DocumentCompleted(ByVal sender As Object, ByVal e As System.EventArgs) Handles wbAllHubs.DocumentCompleted
        Dim elementBody As GeckoElement
        DisplayStatus("Sorting hubs...")
        Dim intLastLocation As Integer = -1
        Dim intEndPosition As Integer
        Dim starttext As String = "<td class=""reduce"">"
        Dim endtext As String = "<a href=""/hub/"
        Dim intFoundHub As Integer
        Dim intLoopCount As Integer = 0
        Dim strBeforeHub As String
        Dim strHubLink As String

        Dim document As GeckoDocument = wbAllHubs.Document
        elementBody = document.Body
        intFoundHub = elementBody.InnerHtml.IndexOf(starttext)
        ' IndexOf returns -1 when no entry is found, so a page without any entry adds nothing.
        While (intFoundHub > 0)
            'Get start of start text tag (a)
            intFoundHub = intFoundHub + 1
            'Get before hub stats info
            strBeforeHub = elementBody.InnerHtml.Substring(intFoundHub, 100)

            'Now look for the hub link text from where we are now
            intFoundHub = elementBody.InnerHtml.IndexOf(endtext, intFoundHub)
            'Move foward to common starting point for the end of the link area and hub title 
            intFoundHub = intFoundHub + 8
            'look for the end of the link area and hub title "> 
            intEndPosition = elementBody.InnerHtml.IndexOf(""">", intFoundHub)
            intFoundHub = intFoundHub + 6
            'Save url subpath
            strHubLink = elementBody.InnerHtml.Substring(intFoundHub, intEndPosition - intFoundHub)

            'Jump ahead of the links and go to the visible part of the hub title
            intFoundHub = intFoundHub + 10



            'If we find that the next hub is larger then we
            'wrapped back around to the top of the list of hubs
            'which should happen at the end of the list. 
            'If we found a duplicate of the last hub then we've gone too far so exit.
            'Find the previously searched point with one increment added. (+1)

            intFoundHub = elementBody.InnerHtml.IndexOf(starttext, intFoundHub + 1)
            'Add the subpath to the collection
            lbAllHubs.Items.Add(strHubLink)
            ' The next search result is compared with the previous one; the -1 returned when no
            ' further entry exists is always lower, so the loop stops after adding the last hub.
            If intFoundHub < intLastLocation Then
                'We've wrapped around and gone too far so lets move on.
                Exit While
            End If

            intLastLocation = intFoundHub
        End While
        'Bubble sort the hubs into ascending order
        Bubble_Sort(lbAllHubs, True)
        HideStatus()
        SetControls(True)
    End Sub

    ''' <summary>
    ''' Repeats passes of adjacent swaps until one pass makes no swap. For "c","a","b" the first
    ''' pass gives "a","c","b" and then "a","b","c"; the second pass swaps nothing and ends the
    ''' loop. Empty and single-item lists finish after one pass with no comparisons.
    ''' </summary>
    Private Sub Bubble_Sort(ByRef lst As ListBox, ByVal bAscending As Boolean)
        Dim i As Integer
        Dim flag As Boolean
        Dim tmp As String
        Do
            flag = False
            For i = 0 To (lst.Items.Count - 2)
                ' Items are compared late-bound as Objects, so string items are compared as text.
                If ((lst.Items.Item(i) > lst.Items.Item(i + 1)) And bAscending) Or _
                     (lst.Items.Item(i) < lst.Items.Item(i + 1)) And (Not bAscending) Then
                    flag = True
                    tmp = lst.Items.Item(i)
                    lst.Items.Item(i) = lst.Items.Item(i + 1)
                    lst.Items.Item(i + 1) = tmp
                End If
            Next i
        Loop Until flag = False
    End Sub


    ''' <summary>
    ''' Only fills txtURL with the full hub URL; nothing loads until cmdCheck is clicked.
    ''' </summary>
    Private Sub lbAllHubs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbAllHubs.Click
        txtURL.Text = strPathPrefix & lbAllHubs.SelectedItem
    End Sub

    Private Sub lbAllHubs_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbAllHubs.DoubleClick
        txtURL.Text = strPathPrefix & lbAllHubs.SelectedItem
    End Sub

    Private Sub wbSearchEngine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles wbSearchEngine.Click
        wbSearchEngine.BringToFront()
    End Sub

    ''' <summary>
    ''' Scores one completed search page according to wbSearchEngineMode, appends a line to
    ''' lbKeywordHits, bumps the counters and clears blnWaitForGoogle so the waiting loop can move
    ''' on.
    ''' </summary>
    Private Sub wbSearchEngine_DocumentCompleted(ByVal sender As Object, ByVal e As System.EventArgs) Handles wbSearchEngine.DocumentCompleted
        Dim elementBody As GeckoElement
        Dim documentText As String
        Dim strURL As String
        Dim document As GeckoDocument = wbSearchEngine.Document
        elementBody = document.Body
        Dim intURLLocation As Integer
        Select Case wbSearchEngineMode
            Case enumSearchEngineMode.KeywordSearch
                documentText = elementBody.InnerHtml
                strURL = txtURL.Text.Trim

                'Yahoo will show the results of the search not the URL
                'so make some changes
                Select Case currentSearchEngine
                    Case enumSearchEngine.google

                    Case enumSearchEngine.yahoo
                        ' Yahoo's results show the URL in encoded form, so the searched text
                        ' becomes e.g. "http%3a//..." to match what appears on the page.
                        strURL = strURL.Replace("http://", "http%3a//")
                    Case enumSearchEngine.unknown
                End Select
                intURLLocation = documentText.IndexOf(strURL)
                intTotalKeywordCount = intTotalKeywordCount + 1
                ' A match at index 0 or no match (-1) both count as not found; each completed page
                ' adds one to the total either way.
                If intURLLocation > 0 Then
                    lbKeywordHits.Items.Add("Found on first page: " & strKeywordGlobal)
                    intHitCount = intHitCount + 1
                Else
                    lbKeywordHits.Items.Add("Not found: " & strKeywordGlobal)
                End If
                blnWaitForGoogle = False
            Case enumSearchEngineMode.URLSearch
                documentText = elementBody.InnerHtml
                ' In URL mode a page counts as indexed unless the no-results phrase appears after
                ' index 0.
                intURLLocation = documentText.IndexOf("No results found for")
                intTotalKeywordCount = intTotalKeywordCount + 1
                If intURLLocation <= 0 Then
                    ' The logged text is the search page's own URL, which contains the hub URL as
                    ' its query.
                    lbKeywordHits.Items.Add(wbSearchEngine.Url.ToString & " Found in index")
                    intHitCount = intHitCount + 1
                Else
                    lbKeywordHits.Items.Add(wbSearchEngine.Url.ToString & " NOT found in index")
                End If
                blnWaitForGoogle = False
        End Select

    End Sub

    ''' <summary>
    ''' The menu item's caption doubles as the toggle state.
    ''' </summary>
    Private Sub ShowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowToolStripMenuItem.Click
        If ShowToolStripMenuItem.Text = "Show" Then
            ShowBrowserWindows(True)
            ShowToolStripMenuItem.Text = "Hide"
        Else
            ShowBrowserWindows(False)
            ShowToolStripMenuItem.Text = "Show"
        End If
    End Sub

    Private Sub ShowBrowserWindows(ByVal blnStatus As Boolean)
        wbAllHubs.Visible = blnStatus
        wbSearchEngine.Visible = blnStatus
        wbInCodeVisible.Visible = blnStatus
    End Sub
    ''' <summary>
    ''' Reads one hub subpath per line until the first empty line or the end of the file; at the end
    ''' ReadLine returns Nothing, which VB treats as equal to "", so both stop the loop. Read errors
    ''' are reported; the Finally block closes the reader, and its empty Catch absorbs the case
    ''' where the reader was never opened.
    ''' </summary>
    Sub LoadAllHubsFromFile()
        Dim ImportData As System.IO.StreamReader
        Dim strHub As String
        Try
            ofdHubList.ShowDialog()
            Dim strFileName As String
            strFileName = ofdHubList.FileName
            'Clear previous load
            lbAllHubs.Items.Clear()
            Try
                ImportData = New System.IO.StreamReader(strFileName)
                Do
                    strHub = ImportData.ReadLine
                    If strHub = "" Or strHub = Nothing Then
                        Exit Do
                    End If
                    lbAllHubs.Items.Add(strHub)
                Loop
            Catch ex As Exception
                MsgBox("Could not read " & strFileName & ": " & ex.Message, MsgBoxStyle.Critical)
            End Try
        Catch ex As Exception

        Finally
            Try
                ImportData.Close()
            Catch ex As Exception

            End Try
        End Try
        ' Sorted after loading, just like a list scraped from the web.
        Bubble_Sort(lbAllHubs, True)
    End Sub

    ''' <summary>
    ''' Writes each lbAllHubs item on its own line, the same format that LoadAllHubsFromFile reads
    ''' back. Cancelling the dialog exits before any file is created; the Finally block still runs,
    ''' and its empty Catch absorbs the Close call.
    ''' </summary>
    Sub SaveAllHubsToFile()
        Dim ExportData As System.IO.StreamWriter
        Dim s1 As String
        Dim iLoop As Integer
        Try
            If sfdHubList.ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim strFileName As String
            strFileName = sfdHubList.FileName
            ExportData = New System.IO.StreamWriter(strFileName)
            For iLoop = 0 To lbAllHubs.Items.Count - 1
                Try
                    s1 = lbAllHubs.Items(iLoop)
                    ExportData.WriteLine(s1)
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        Finally
            Try
                ExportData.Close()
            Catch ex As Exception

            End Try
        End Try


    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        SaveAllHubsToFile()
    End Sub

    Private Sub FromFileToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromFileToolStripMenuItem1.Click

        LoadAllHubsFromFile()
        lbAllHubs.Visible = True
    End Sub

    Private Sub FromInternetToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromInternetToolStripMenuItem1.Click
        LoadAllHubsFromInternet()
        lbAllHubs.Visible = True
    End Sub
    ''' <summary>
    ''' For each hub, loads its page, waits until the completion handler has parsed the tags into
    ''' lbKeywords, and writes them to a file named after the subpath. LoadKeywordsFromDisk later
    ''' reads the same name. Any failure skips that hub silently.
    ''' </summary>
    Private Sub DownloadAndSaveAllKeywords()
        Dim intLoop As Integer
        Dim strHub As String
        For intLoop = 0 To lbAllHubs.Items.Count - 1
            Try
                blnWaitForHubPages = True
                strHub = lbAllHubs.Items(intLoop)
                wbInCodeVisible.Navigate(strPathPrefix & strHub)
                Do While blnWaitForHubPages = True
                    Application.DoEvents()
                Loop
                SaveKeywords(strHub)
            Catch ex As Exception

            End Try
        Next
    End Sub
    ''' <summary>
    ''' Creates or overwrites "&lt;strFileName&gt;.txt" relative to the current directory, with one
    ''' keyword per line.
    ''' </summary>
    Private Sub SaveKeywords(ByVal strFileName As String)
        Dim ExportData As System.IO.StreamWriter
        Dim s1 As String
        Dim iLoop As Integer
        Try
            ExportData = New System.IO.StreamWriter(strFileName & ".txt")
            For iLoop = 0 To lbKeywords.Items.Count - 1
                Try
                    s1 = lbKeywords.Items(iLoop)
                    ExportData.WriteLine(s1)
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        Finally
            Try
                ExportData.Close()
            Catch ex As Exception

            End Try
        End Try


    End Sub
    Private Sub SaveAllToFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAllToFilesToolStripMenuItem.Click
        lbKeywords.Visible = True
        DownloadAndSaveAllKeywords()
    End Sub

    ''' <summary>
    ''' Buttons stay disabled until wbAllHubs_DocumentCompleted re-enables them. The Login view is
    ''' selected so that wbAllHubs is the visible browser while the list page loads.
    ''' </summary>
    Private Sub cmdDownloadAllHubs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownloadAllHubs.Click
        DisplayStatus("Downloading hub titles...")
        SetControls(False)
        lbAllHubs.Items.Clear()
        lbAllHubs.Items.Add("Loading...")

        cbBrowser.SelectedItem = "Login"
        Application.DoEvents()
        Refresh()
        Application.DoEvents()
        UpdateVisibleBrowser()
        LoadAllHubsFromInternet()
    End Sub
    ''' <summary>
    ''' Acts only when blnReadFromDisk is True: it loads the hub list from a file, then for each hub
    ''' loads its saved keyword file, checks every keyword against the full hub URL and writes that
    ''' hub's results file before moving on.
    ''' </summary>
    Private Sub CheckAllKeywordsOnAllHubs(ByVal blnReadFromDisk As Boolean)
        If blnReadFromDisk Then
            LoadAllHubsFromFile()
            lbAllHubs.Visible = True
            Dim intLoop As Integer
            Dim strHub As String
            For intLoop = 0 To lbAllHubs.Items.Count - 1
                Try
                    blnWaitForHubPages = True
                    strHub = lbAllHubs.Items(intLoop)
                    ' ScanForSearchEngineLinks raises this flag again for every keyword it
                    ' searches.
                    blnWaitForGoogle = True
                    LoadKeywordsFromDisk(strHub)
                    ProcessKeywords(strPathPrefix & strHub)
                    SaveKeywordScan(strHub)
                Catch ex As Exception

                End Try
            Next
        End If
    End Sub
    Private Sub SaveKeywordScan(ByVal strFileName As String)
        Dim ExportData As System.IO.StreamWriter
        Dim s1 As String
        Dim iLoop As Integer
        Try
            ' Relative "Results" folder, made here if it is missing.
            System.IO.Directory.CreateDirectory("Results")
            ' A hub "my-hub" produces "Results/my-hub results.txt", containing lbKeywordHits as
            ' left by ProcessKeywords for that hub.
            ExportData = New System.IO.StreamWriter("Results/" & strFileName & " results.txt")
            For iLoop = 0 To lbKeywordHits.Items.Count - 1
                Try
                    s1 = lbKeywordHits.Items(iLoop)
                    ExportData.WriteLine(s1)
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception
            MsgBox("Could not save the results for " & strFileName & ": " & ex.Message, MsgBoxStyle.Critical)
        Finally
            Try
                ExportData.Close()
            Catch ex As Exception

            End Try
        End Try
    End Sub


    Private Sub CheckAllKeywordsOnAllHubsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAllKeywordsOnAllHubsToolStripMenuItem.Click
        CheckAllKeywordsOnAllHubs(True)
    End Sub

    ''' <summary>
    ''' Reads "&lt;strHubURL&gt;.txt" into lbKeywords until the first empty line or the end of the
    ''' file, where ReadLine returns Nothing, which equals "". A missing file leaves the list empty,
    ''' so ProcessKeywords runs no searches for that hub. Exit Sub inside the Try still runs the
    ''' Finally block that closes the reader.
    ''' </summary>
    Private Sub LoadKeywordsFromDisk(ByVal strHubURL As String)
        Dim ImportData As System.IO.StreamReader
        Dim s As String
        lbKeywords.Items.Clear()
        Try
            lbKeywords.Items.Clear()
            Try
                ImportData = New System.IO.StreamReader(strHubURL & ".txt")
                Do
                    s = ImportData.ReadLine
                    If s = "" Or strHubURL = Nothing Then
                        Exit Sub
                    End If
                    lbKeywords.Items.Add(s)
                Loop
            Catch ex As Exception

            End Try
        Catch ex As Exception

        Finally
            Try
                ImportData.Close()
            Catch ex As Exception

            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Selects the google_IN engine for later searches.
    ''' </summary>
    Private Sub GooglecoinToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GooglecoinToolStripMenuItem.Click
        ClearSearchEngineCheckMarks()
        currentSearchEngine = enumSearchEngine.google_IN
        GooglecoinToolStripMenuItem.CheckState = CheckState.Checked

    End Sub

    Private Sub ConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigurationToolStripMenuItem.Click
        Dim ConfigForm As New frmConfig
        ConfigForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Passes False, so the check uses the hubs already in lbAllHubs instead of reading a file.
    ''' </summary>
    Private Sub mnuCheckIndexingOfAllHubsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCheckIndexingOfAllHubsToolStripMenuItem.Click
        CheckIndexingOfAllHubs(False)
    End Sub
    ''' <summary>
    ''' Searches each hub's full URL and waits for wbSearchEngine_DocumentCompleted before the next
    ''' one. Results are appended to lbKeywordHits without clearing it, and the counters are not
    ''' reset here.
    ''' </summary>
    Private Sub CheckIndexingOfAllHubs(ByVal blnReadFromDisk As Boolean)
        If blnReadFromDisk Then
            LoadAllHubsFromFile()
        End If
        lbAllHubs.Visible = True
        lbKeywordHits.Visible = True

        Dim intLoop As Integer
        Dim strHub As String
        For intLoop = 0 To lbAllHubs.Items.Count - 1
            Try
                blnWaitForHubPages = True
                strHub = lbAllHubs.Items(intLoop)
                blnWaitForGoogle = True
                txtURL.Text = strPathPrefix & strHub
                SearchForURL(strPathPrefix & strHub)
                'Wait for Google
                Do While blnWaitForGoogle = True
                    Application.DoEvents()
                Loop
            Catch ex As Exception

            End Try
        Next
    End Sub
    ''' <summary>
    ''' Does not set blnWaitForGoogle; its caller must raise the flag first so that the completion
    ''' handler's reset is the one awaited. The URL is appended to the query as given.
    ''' </summary>
    Private Sub SearchForURL(ByVal strURL As String)
        'Search for the URL in Google (not the keyword)
        wbSearchEngineMode = enumSearchEngineMode.URLSearch
        Dim strGoogleLink As String = "http://www.google.com/search?hl=en&source=hp&q=" & strURL
        wbSearchEngine.Navigate(strGoogleLink)

    End Sub

    ''' <summary>
    ''' These captions must match the Case strings in UpdateVisibleBrowser exactly.
    ''' </summary>
    Private Sub LoadBrowserComboBox()
        cbBrowser.Items.Add("Browser")
        cbBrowser.Items.Add("Search Engine")
        cbBrowser.Items.Add("Login")

    End Sub

    Private Sub cbBrowser_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbBrowser.SelectedValueChanged
        UpdateVisibleBrowser()
    End Sub

    Private Sub lbKeywordHits_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbKeywordHits.Click
        lbKeywordHits.BringToFront()
    End Sub

    ''' <summary>
    ''' Shows exactly one of the three browsers and brings it to the front. A selection matching no
    ''' case, such as Nothing, leaves visibility unchanged.
    ''' </summary>
    Private Sub UpdateVisibleBrowser()
        Select Case cbBrowser.SelectedItem
            Case "Browser"
                wbInCodeVisible.Visible = True
                wbInCodeVisible.BringToFront()
                wbSearchEngine.Visible = False
                wbAllHubs.Visible = False
            Case "Search Engine"
                wbInCodeVisible.Visible = False
                wbSearchEngine.Visible = True
                wbSearchEngine.BringToFront()
                wbAllHubs.Visible = False
            Case "Login"
                wbInCodeVisible.Visible = False
                wbSearchEngine.Visible = False
                wbAllHubs.Visible = True
                wbAllHubs.BringToFront()
        End Select

    End Sub

    ''' <summary>
    ''' Refresh and DoEvents make the label paint before the long blocking work that follows on the
    ''' UI thread.
    ''' </summary>
    Private Sub DisplayStatus(ByVal strStatus As String)
        lblStatus.Visible = True
        lblStatus.Text = strStatus
        Refresh()
        Application.DoEvents()
       
    End Sub
    Private Sub HideStatus()
        lblStatus.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles the four buttons that start a load or check.
    ''' </summary>
    Private Sub SetControls(ByVal blnStatus As Boolean)
        cmdCheck.Enabled = blnStatus
        cmdCheckHtml.Enabled = blnStatus
        cmdProcessKeywords.Enabled = blnStatus
        cmdDownloadAllHubs.Enabled = blnStatus
    End Sub

    Private Sub DonateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DonateToolStripMenuItem.Click
        System.Diagnostics.Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
    End Sub

    Private Sub OnlineDocumentationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnlineDocumentationToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.softwarevendor.example/KeywordChecker/Documentation.htm")
    End Sub


    ''' <summary>
    ''' Hidden switch that turns on the all-tags fallback in ScanForKeywords for the rest of the
    ''' session.
    ''' </summary>
    Private Sub txtURLPrompt_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtURLPrompt.DoubleClick
        blnSearchOtherUsers = True
    End Sub

End Class
