' Each test hosts the control as the flight-simulator window does: a WWW docked in a shown Form.
Public Class WWWTests
    Implements IDisposable

    ' The control keeps its links in its own module's configuration file, not the host's.
    Private Shared ReadOnly ConfigPath As String = GetType(WWW).Module.FullyQualifiedName & ".config"
    ''' <summary>
    ''' Holds every Form that Hosted creates, so that Dispose can free each one after the test.
    ''' </summary>
    Private ReadOnly windows As New List(Of Form)

    ''' <summary>
    ''' xUnit makes a new instance for each test and disposes it afterwards, so the forms and the
    ''' configuration file never carry over into the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each window As Form In windows
            window.Dispose()
        Next
        ' Deleting the file means each test that calls no WriteConfig starts with no stored links.
        File.Delete(ConfigPath)
    End Sub

    ' Writes the appSettings of the control's configuration file from key and value pairs.
    Private Shared Sub WriteConfig(ByVal ParamArray pairs() As String)
        Dim adds As String = ""
        ' Pairs are read two at a time as key, then value, so callers pass an even count; a call
        ' with no pairs writes an empty appSettings element.
        For i As Integer = 0 To pairs.Length - 1 Step 2
            adds &= String.Format("<add key=""{0}"" value=""{1}"" />", pairs(i), pairs(i + 1))
        Next
        File.WriteAllText(ConfigPath, "<?xml version=""1.0"" encoding=""utf-8""?><configuration><appSettings>" & adds & "</appSettings></configuration>")
    End Sub

    Private Function Hosted() As WWW
        Dim window As New Form()
        Dim browser As New WWW()
        browser.Dock = DockStyle.Fill
        window.Controls.Add(browser)
        windows.Add(window)
        ' Showing the form and pumping pending messages lets the control finish loading its links
        ' and tabs before the test reads them.
        window.Show()
        Application.DoEvents()
        Return browser
    End Function

    Private Shared Function Link(ByVal browser As WWW, ByVal n As Integer) As String
        ' Reads the text of stored link n, where n is 1 to 5, from the item named HomeMenuGoHome
        ' plus n in the links menu.
        Return browser.HomeContextMenuStrip.Items("HomeMenuGoHome" & n).Text
    End Function

    ' The hidden text box of a tab holds the tab's URL; it is empty on the placeholder tab.
    Private Shared Function TabUrl(ByVal page As TabPage) As String
        ' Child 0 of the tab's container is its WebBrowser, as the progress test relies on, and
        ' child 1 is the text box.
        Return page.Controls(0).Controls(1).Text
    End Function

    Private Shared Function LastTab(ByVal browser As WWW) As TabPage
        ' The last tab is always the empty placeholder tab.
        Return browser.TabControl.TabPages(browser.TabControl.TabCount - 1)
    End Function

    <Fact>
    Public Sub HostCallbacksClampTheSizeAndRefuseDeactivateAndClose()
        Using browser As New WWW()
            Dim width As Long = 300
            Dim height As Long = 500
            ' Sizing raises each side to at least 400 and returns True: 300 by 500 becomes 400 by
            ' 500, 500 by 300 becomes 500 by 400, and 900 by 700 stays the same.
            Assert.True(browser.Sizing(0, width, height))
            Assert.Equal({400L, 500L}, {width, height})
            width = 500
            height = 300
            Assert.True(browser.Sizing(0, width, height))
            Assert.Equal({500L, 400L}, {width, height})
            width = 900
            height = 700
            Assert.True(browser.Sizing(0, width, height))
            Assert.Equal({900L, 700L}, {width, height})
            Assert.True(browser.Sizeable())
            ' With both callbacks False, the example host activates its window again and cancels
            ' each close.
            Assert.False(browser.CanDeactivate())
            Assert.False(browser.Closeable())
        End Using
    End Sub

    <Fact>
    Public Sub LoadReadsTheLinksAndOpensHome1BeforeThePlaceholderTab()
        WriteConfig("Home1", "http://one.test/", "Home2", "http://two.test/", "Home4", "", "Home5", "http://five.test/")
        Dim browser As WWW = Hosted()
        Assert.Equal({"http://one.test/", "http://two.test/", "http://www.vatsim.net", "", "http://five.test/"},
                     {Link(browser, 1), Link(browser, 2), Link(browser, 3), Link(browser, 4), Link(browser, 5)})
        Assert.Equal("http://one.test/", TabUrl(browser.TabControl.SelectedTab))
        Assert.Equal("http://one.test/", browser.URL.Text)
        Assert.Equal("", TabUrl(LastTab(browser)))
    End Sub

    <Fact>
    Public Sub HomeButtonOpensTheLinksMenu()
        Dim browser As WWW = Hosted()
        browser.btnHome.PerformClick()
        Assert.True(browser.HomeContextMenuStrip.Visible)
        browser.HomeContextMenuStrip.Close()
    End Sub

    <Fact>
    Public Sub GoToStoredLinkPutsItInTheAddressBar()
        Dim browser As WWW = Hosted()
        For n As Integer = 1 To 5
            ' Clearing the address bar first means the assertion sees the text written by the
            ' click, not text left from before.
            browser.URL.Text = ""
            browser.HomeContextMenuStrip.Items("HomeMenuGoHome" & n).PerformClick()
            Assert.Equal(Link(browser, n), browser.URL.Text)
        Next
    End Sub

    <Fact>
    Public Sub DefineLinkUpdatesOrAddsItsKeyAndIsReadBack()
        ' Links 1, 3 and 5 update a key the file holds; links 2 and 4 add a missing one.
        WriteConfig("Home1", "http://old1.test/", "Home3", "http://old3.test/", "Home5", "http://old5.test/")
        Dim browser As WWW = Hosted()
        For n As Integer = 1 To 5
            browser.URL.Text = "http://set" & n & ".test/"
            browser.HomeContextMenuStrip.Items("HomeMenuSetHome" & n).PerformClick()
            Assert.Equal("http://set" & n & ".test/", Link(browser, n))
        Next
        ' A second control reads the file anew, which shows each Set item wrote its key to disk
        ' and did not only change the menu.
        Dim reloaded As WWW = Hosted()
        For n As Integer = 1 To 5
            Assert.Equal("http://set" & n & ".test/", Link(reloaded, n))
        Next
    End Sub

    <Fact>
    Public Sub SelectingThePlaceholderAppendsAFreshOne()
        Dim browser As WWW = Hosted()
        Dim placeholder As TabPage = LastTab(browser)
        Dim count As Integer = browser.TabControl.TabCount
        ' Selecting the placeholder appends a new, empty placeholder, so the count rises by one
        ' and the last tab is a different page.
        browser.TabControl.SelectTab(placeholder)
        Assert.Equal(count + 1, browser.TabControl.TabCount)
        Assert.NotSame(placeholder, LastTab(browser))
        Assert.Equal("", TabUrl(LastTab(browser)))
    End Sub

    <Fact>
    Public Sub SwitchingToATabShowsItsUrlAndHidesTheProgress()
        Dim browser As WWW = Hosted()
        Dim home As TabPage = browser.TabControl.SelectedTab
        browser.TabControl.SelectTab(LastTab(browser))
        browser.URL.Text = ""
        browser.PanelProgress.Visible = True
        ' Going back to the home tab fills the cleared address bar, here with about:none, and
        ' hides the progress panel.
        browser.TabControl.SelectTab(home)
        Assert.Equal("about:none", browser.URL.Text)
        Assert.False(browser.PanelProgress.Visible)
        ' The browser may report a progress of -1 or beyond its maximum; the bar keeps in range.
        Dim raise As Reflection.MethodInfo = GetType(WebBrowser).GetMethod("OnProgressChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Reflection calls the protected OnProgressChanged on the tab's WebBrowser, which raises
        ' ProgressChanged without loading a page; -1 of 100 shows the panel and clamps the bar to
        ' 0, and 150 of 100 clamps it to 100.
        raise.Invoke(home.Controls(0).Controls(0), {New WebBrowserProgressChangedEventArgs(-1, 100)})
        Assert.True(browser.PanelProgress.Visible)
        Assert.Equal(0, browser.Progress.Value)
        raise.Invoke(home.Controls(0).Controls(0), {New WebBrowserProgressChangedEventArgs(150, 100)})
        Assert.Equal(100, browser.Progress.Value)
    End Sub

    <Fact>
    Public Sub ClosePageRemovesTheSelectedTab()
        Dim browser As WWW = Hosted()
        Dim home As TabPage = browser.TabControl.SelectedTab
        browser.btnClose.PerformClick()
        Assert.False(browser.TabControl.TabPages.Contains(home))
        ' With every tab closed, the toolbar and the links find no browser and do nothing.
        While browser.TabControl.TabCount > 0
            browser.btnClose.PerformClick()
        End While
        ' With no tabs left, Refresh must not throw, and choosing a link still writes it to the
        ' address bar.
        browser.BtnRefresh.PerformClick()
        browser.HomeContextMenuStrip.Items("HomeMenuGoHome2").PerformClick()
        Assert.Equal(Link(browser, 2), browser.URL.Text)
    End Sub
End Class
