Imports System.Configuration
Imports System.ComponentModel
Imports System.Windows.Forms.HtmlWindow
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports System.IO
Imports Microsoft.Win32


Public Class WWW
    Dim config As System.Configuration.Configuration
    Dim URLHome1 As String
    Dim URLHome2 As String
    Dim URLHome3 As String
    Dim URLHome4 As String
    Dim URLHome5 As String
    Public FSEmbedded As Boolean
    Public HostinghWnd As Long
    'Function called by FSUIPC to get minimum or maximum sizes
    'Return TRUE for OK or FALSE to disallow (if it does not fit on the Flight Sim window.
    Public Function Sizing(ByVal side As Long, ByRef Width As Long, ByRef Height As Long) As Boolean
        ' Width and Height are ByRef, so the caller gets the clamped size back. For example, a
        ' request of 300 x 500 returns 400 x 500. The resize is always allowed.
        If Width < 400 Then Width = 400
        If Height < 400 Then Height = 400
        Return (True)
    End Function

    'Function when window is about to be sized. Return TRUE to allow, FALSE to disallow.
    Public Function Sizeable() As Boolean
        Return True
    End Function

    'Function when window is about to be de-activated.
    'Clicking on something on the Flight Sim will come here.
    'Return TRUE to allow, FALSE to disallow.
    Public Function CanDeactivate() As Boolean
        ' Always refuses, so clicking elsewhere in the simulator never deactivates this window.
        Return False
    End Function

    'Since the Close box is disabled when the title bar is hidden, this function is called instead
    'when the user presses Alt_F4 when the cursor is over this window.
    'Return TRUE to allow, FALSE to disallow (eg. if you don't want to close the window just now!)
    Public Function Closeable() As Boolean
        ' Always refuses, so Alt+F4 never closes the browser panel.
        Return False
    End Function

    Private Sub WWW_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
    End Sub

    Private Sub WWW_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles MyBase.Invalidated
    End Sub

    Private Sub WWW_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
    End Sub

    ''' <summary>
    ''' The settings are read from the configuration file of the module that contains this class,
    ''' not from the host executable's file.
    ''' </summary>
    Private Sub WWW_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Create or open a configuration file
        config = System.Configuration.ConfigurationManager.OpenExeConfiguration(Me.GetType().Module.FullyQualifiedName)

        ' Set the default settings if they don't exist in the config file
        TabControl.Controls.Clear()
        ' The designer's TabPage1 and TabPage2 were cleared just above, so every tab from here on
        ' is built by NewWindowNavigate.
        TabControl.Dock = DockStyle.Fill
        ' These defaults stay only when the key is missing. A key that is present but empty
        ' replaces the default with an empty string.
        URLHome1 = "about:none"
        URLHome2 = "http://www.avsim.com"
        URLHome3 = "http://www.vatsim.net"
        URLHome4 = "http://www.simflight.com"
        URLHome5 = "http://www.mcdu.com/forum/"

        ' Get custom settings from the config file if they exist
        If config.AppSettings.Settings.Item("Home1") IsNot Nothing Then
            URLHome1 = config.AppSettings.Settings.Item("Home1").Value
        End If
        If config.AppSettings.Settings.Item("Home2") IsNot Nothing Then
            URLHome2 = config.AppSettings.Settings.Item("Home2").Value
        End If
        If config.AppSettings.Settings.Item("Home3") IsNot Nothing Then
            URLHome3 = config.AppSettings.Settings.Item("Home3").Value
        End If
        If config.AppSettings.Settings.Item("Home4") IsNot Nothing Then
            URLHome4 = config.AppSettings.Settings.Item("Home4").Value
        End If
        If config.AppSettings.Settings.Item("Home5") IsNot Nothing Then
            URLHome5 = config.AppSettings.Settings.Item("Home5").Value
        End If
        ' The Go items' Text is the URL itself, because their click handlers navigate to
        ' sender.text. It is data, not just a label.
        HomeContextMenuStrip.Items.Item("HomeMenuGoHome1").Text = URLHome1
        HomeContextMenuStrip.Items.Item("HomeMenuGoHome2").Text = URLHome2
        HomeContextMenuStrip.Items.Item("HomeMenuGoHome3").Text = URLHome3
        HomeContextMenuStrip.Items.Item("HomeMenuGoHome4").Text = URLHome4
        HomeContextMenuStrip.Items.Item("HomeMenuGoHome5").Text = URLHome5

        ' The empty tab must be created first so that the Home1 tab is inserted before it. If
        ' Home1 is empty, this call adds a second empty tab instead of navigating.
        NewWindowNavigate("")
        NewWindowNavigate(URLHome1)
    End Sub

    Private Sub NewWindowNavigate(ByVal url As String)
        Dim tp As TabPage = New TabPage()
        Dim pl As Panel = New Panel()
        Dim wb As WebBrowser = New WebBrowser()
        ' NEW WINWOW AND NAVIGATE
        Dim tx As TextBox = New TextBox()
        ' Every browser shares these handlers. They find their own tab through
        ' sender.Parent.Parent: the browser's parent is the panel, and the panel's parent is the
        ' TabPage.
        AddHandler wb.NewWindow, AddressOf Me.WebBrowser_NewWindow
        AddHandler wb.Navigated, AddressOf Me.WebBrowser_Navigated
        AddHandler wb.ProgressChanged, AddressOf Me.WebBrowser_ProgressChanged
        AddHandler wb.CanGoBackChanged, AddressOf Me.WebBrowser_CanGoBackChanged
        AddHandler wb.CanGoForwardChanged, AddressOf Me.WebBrowser_CanGoForwardChanged
        AddHandler wb.DocumentTitleChanged, AddressOf Me.WebBrowser_DocumentTitleChanged
        AddHandler wb.DocumentCompleted, AddressOf Me.WebBrowser_DocumentCompleted
        wb.ScriptErrorsSuppressed = True
        tx.Visible = False
        tx.Text = url

        ' Create Panel
        pl.Controls.Add(wb)
        ' The order of these two adds is relied on everywhere. Controls(0) is the browser and
        ' Controls(1) is the hidden text box that holds the tab's URL.
        pl.Controls.Add(tx)
        wb.Dock = DockStyle.Fill
        ' Create TabPage
        tp.Controls.Add(pl)
        pl.Dock = DockStyle.Fill
        Windows.Forms.Application.DoEvents()

        ' Silent stops the underlying browser from showing its own dialog boxes.
        On Error Resume Next
        wb.ActiveXInstance.Silent = True

        ' An empty URL marks the placeholder tab. It is always added at the end and is not
        ' selected.
        If url <> "" Then
            If TabControl.TabCount <> 0 Then
                ' Inserting before the last tab keeps the placeholder last. For example, [A,
                ' blank] becomes [A, new, blank].
                TabControl.TabPages.Insert(TabControl.TabCount - 1, tp)
            Else
                TabControl.TabPages.Add(tp)
            End If

            wb.Navigate(url)
            ' tx.Text already holds the URL, so the Selected handler shows it in the address bar
            ' and does not treat this tab as the placeholder.
            TabControl.SelectTab(tp)
        Else
            TabControl.TabPages.Add(tp)
        End If
      
    End Sub


    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        On Error Resume Next
        Dim wb As WebBrowser = TabControl.SelectedTab.Controls(0).Controls(0)
        If wb IsNot Nothing Then
            wb.GoBack()
        End If
    End Sub
    Private Sub btnForward_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnForward.Click
        On Error Resume Next
        Dim wb As WebBrowser = TabControl.SelectedTab.Controls(0).Controls(0)
        If wb IsNot Nothing Then
            wb.GoForward()
        End If
    End Sub
    Private Sub BtnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        On Error Resume Next
        Dim wb As WebBrowser = TabControl.SelectedTab.Controls(0).Controls(0)
        If wb IsNot Nothing Then
            wb.Refresh()
        End If
    End Sub

    Private Sub BtnStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnStop.Click
        On Error Resume Next
        Dim wb As WebBrowser = TabControl.SelectedTab.Controls(0).Controls(0)
        If wb IsNot Nothing Then
            wb.Stop()
        End If
    End Sub

    Private Sub WebBrowser_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' The pop-up window is cancelled and the link opens in a tab instead. The URL is read from
        ' the source browser's status text. If that text is empty, an extra empty tab is appended.
        e.Cancel = True
        NewWindowNavigate(sender.statustext)
    End Sub

    Private Sub WebBrowser_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs)
        Dim wb As WebBrowser = CType(sender, WebBrowser)
        ' The hidden text box keeps each tab's URL, so switching tabs can restore the address bar.
        Dim tx As TextBox = CType(wb.Parent.Controls(1), TextBox)
        tx.Text = wb.Url.AbsoluteUri

        ' Background tabs update only their own text box. The shared address bar follows the
        ' selected tab only.
        Dim wbsel As WebBrowser = TabControl.SelectedTab.Controls(0).Controls(0)
        If wb Is wbsel Then
            URL.Text = tx.Text
        End If

        wb.ActiveXInstance.ExecWB(19, 2, 1)
    End Sub

    Private Sub WebBrowser_DocumentTitleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.parent.parent.text = sender.documenttitle
    End Sub

    Private Sub WebBrowser_ProgressChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserProgressChangedEventArgs)
        Dim tp As TabPage = sender.parent.parent
        If TabControl.SelectedTab Is tp Then
            ' A maximum of zero is taken to mean there is nothing to show, so the bar is hidden.
            If e.MaximumProgress = 0 Then
                PanelProgress.Visible = False
            Else
                PanelProgress.Visible = True
                ' Maximum is set before Value because Value must lie between Minimum and Maximum;
                ' the browser may report -1 or more than the maximum, so Value is kept in that range.
                Progress.Maximum = e.MaximumProgress
                Progress.Value = Math.Min(Math.Max(e.CurrentProgress, Progress.Minimum), Progress.Maximum)
            End If
        End If
    End Sub

    Private Sub WebBrowser_CanGoBackChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tp As TabPage = sender.parent.parent
        If TabControl.SelectedTab Is tp Then
            ' Only the selected tab drives the buttons. TabControl_Selected reads CanGoBack and
            ' CanGoForward again whenever the tab changes.
            btnBack.Enabled = sender.CanGoBack
        End If
    End Sub

    Private Sub WebBrowser_CanGoForwardChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tp As TabPage = sender.parent.parent
        If TabControl.SelectedTab Is tp Then
            btnForward.Enabled = sender.CanGoForward
        End If
    End Sub

    Private Sub EventNullHandler(ByVal sender As Object, ByVal e As EventArgs)
        Return
    End Sub

    Private Sub Window_Error(ByVal sender As Object, ByVal e As HtmlElementErrorEventArgs)
        e.Handled = True
    End Sub

    Private Sub EventErrorHandler(ByVal sender As Object, ByVal e As EventArgs)
        Dim errorArgs As HtmlElementErrorEventArgs = CType(e, HtmlElementErrorEventArgs)
        errorArgs.Handled = True
        Return
    End Sub

    Private Sub NeutralizeFrameObject(ByRef ref As Object)
        If ref Is Nothing Then Exit Sub
        ' the problem class is MSHTML.HTMLWindow2Class which contains two diabolical events,
        ' onunload and onerror, which come with predefined handlers. These events need to
        ' be unhooked by overriding the handlers.
        ' Recurse through all the frames attached to the current window
        Dim length As Integer = ref.frames.length
        ' Child frames are handled before the window itself, depth first.
        For i As Integer = 0 To length - 1
            NeutralizeFrameObject(ref.frames(i))
        Next
        ' overwrite the standard IHTMLWindow2Event OnUnload() and OnError() event handlers
        ' with a null handler to prevent MS's default error handling code ever being invoked
        ref.onunload = New Object()
        ref.onerror = New Object()
    End Sub

    Private Sub NeutralizeFrame(ByRef ref As System.Windows.Forms.HtmlWindow)
        If ref Is Nothing Then Exit Sub
        ' Neutralize all children control handlers
        For Each frame As HtmlWindow In ref.Frames
            NeutralizeFrame(frame)
        Next

        ' Now apply new error handler to window
        AddHandler ref.Error, AddressOf Window_Error
        ref.AttachEventHandler("onunload", AddressOf EventNullHandler)
    End Sub

    Private Sub WebBrowser_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        ' If the html of the page changes then the circumstance is clearly very much more complicated
        ' but there is no harm in using this event to re-apply the html neutralization should that happen

        Dim wb As WebBrowser = CType(sender, WebBrowser)
        Dim hd As HtmlDocument = wb.Document
        Dim hw As HtmlWindow = hd.Window
        ' DocumentCompleted can fire more than once per page, so these handlers are applied again
        ' each time it does.
        NeutralizeFrame(hw)
        NeutralizeFrameObject(hw.DomWindow)
    End Sub

    Private Sub TabControl_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl.Selected
        ' ON SELECT TAB
        If (TabControl IsNot Nothing) AndAlso (TabControl.SelectedTab IsNot Nothing) Then
            Dim wb As WebBrowser = TabControl.SelectedTab.Controls(0).Controls(0)
            btnBack.Enabled = wb.CanGoBack
            btnForward.Enabled = wb.CanGoForward
            Dim tx As TextBox = CType(wb.Parent.Controls(1), TextBox)
            ' An empty text box marks the placeholder tab. Selecting it turns it into a Home1 tab
            ' and appends a fresh placeholder, so exactly one empty tab stays at the end.
            If tx.Text = "" Then
                ' AUTO NAVIGATE NEW TAB
                wb.Navigate(URLHome1)
                ' ONLY ONE EMPTY TAB ALLOWED
                NewWindowNavigate("")
            Else
                ' IF NOT EMPTY DISPLAY/CONTINUE
                URL.Text = tx.Text
            End If

            ' HIDE PROGRESS BAR ON SELECT TAB
            PanelProgress.Visible = False
        End If
    End Sub

    Private Sub btnHome_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHome.Click
        ' HOME CONTEXT MENU STRIP
        HomeContextMenuStrip.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub HomeMenuSetHome1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HomeMenuSetHome1.Click
        ' SET LINK 1
        URLHome1 = URL.Text
        HomeContextMenuStrip.Items.Item("HomeMenuGoHome1").Text = URLHome1
        ' Item returns Nothing for a missing key, so the key has to be added rather than assigned.
        ' Modified mode writes only the changed settings.
        If config.AppSettings.Settings.Item("Home1") IsNot Nothing Then
            config.AppSettings.Settings.Item("Home1").Value = URLHome1
        Else
            config.AppSettings.Settings.Add("Home1", URLHome1)
        End If
        ' SAVE
        config.Save(ConfigurationSaveMode.Modified)
    End Sub

    Private Sub URL_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles URL.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            On Error Resume Next
            Dim wb As WebBrowser = TabControl.SelectedTab.Controls(0).Controls(0)
            If wb IsNot Nothing Then
                wb.Navigate(URL.Text)
            End If
        End If
    End Sub

    Private Sub HomeMenuSetHome2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HomeMenuSetHome2.Click
        ' SET LINK 2
        URLHome2 = URL.Text
        HomeContextMenuStrip.Items.Item("HomeMenuGoHome2").Text = URLHome2
        If config.AppSettings.Settings.Item("Home2") IsNot Nothing Then
            config.AppSettings.Settings.Item("Home2").Value = URLHome2
        Else
            config.AppSettings.Settings.Add("Home2", URLHome2)
        End If
        ' SAVE
        config.Save(ConfigurationSaveMode.Modified)
    End Sub

    Private Sub HomeMenuSetHome3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HomeMenuSetHome3.Click
        ' SET LINK 3
        URLHome3 = URL.Text
        HomeContextMenuStrip.Items.Item("HomeMenuGoHome3").Text = URLHome3
        If config.AppSettings.Settings.Item("Home3") IsNot Nothing Then
            config.AppSettings.Settings.Item("Home3").Value = URLHome3
        Else
            config.AppSettings.Settings.Add("Home3", URLHome3)
        End If
        ' SAVE
        config.Save(ConfigurationSaveMode.Modified)
    End Sub

    Private Sub HomeMenuSetHome4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HomeMenuSetHome4.Click
        ' SET LINK 4
        URLHome4 = URL.Text
        HomeContextMenuStrip.Items.Item("HomeMenuGoHome4").Text = URLHome4
        If config.AppSettings.Settings.Item("Home4") IsNot Nothing Then
            config.AppSettings.Settings.Item("Home4").Value = URLHome4
        Else
            config.AppSettings.Settings.Add("Home4", URLHome4)
        End If
        ' SAVE        
        config.Save(ConfigurationSaveMode.Modified)
    End Sub

    Private Sub HomeMenuSetHome5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HomeMenuSetHome5.Click
        ' SET LINK 5
        URLHome5 = URL.Text
        HomeContextMenuStrip.Items.Item("HomeMenuGoHome5").Text = URLHome5
        If config.AppSettings.Settings.Item("Home5") IsNot Nothing Then
            config.AppSettings.Settings.Item("Home5").Value = URLHome5
        Else
            config.AppSettings.Settings.Add("Home5", URLHome5)
        End If
        ' SAVE
        config.Save(ConfigurationSaveMode.Modified)
    End Sub

    Private Sub HomeMenuGoHome1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HomeMenuGoHome1.Click
        ' The menu item's Text is the stored link. It is copied to the address bar before
        ' navigating, so the bar matches the tab even before Navigated fires.
        URL.Text = sender.text
        On Error Resume Next
        Dim wb As WebBrowser = TabControl.SelectedTab.Controls(0).Controls(0)
        If wb IsNot Nothing Then
            wb.Navigate(URL.Text)
        End If
    End Sub

    Private Sub HomeMenuGoHome2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HomeMenuGoHome2.Click
        URL.Text = sender.text
        On Error Resume Next
        Dim wb As WebBrowser = TabControl.SelectedTab.Controls(0).Controls(0)
        If wb IsNot Nothing Then
            wb.Navigate(URL.Text)
        End If
    End Sub

    Private Sub HomeMenuGoHome3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HomeMenuGoHome3.Click
        URL.Text = sender.text
        On Error Resume Next
        Dim wb As WebBrowser = TabControl.SelectedTab.Controls(0).Controls(0)
        If wb IsNot Nothing Then
            wb.Navigate(URL.Text)
        End If
    End Sub

    Private Sub HomeMenuGoHome4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HomeMenuGoHome4.Click
        URL.Text = sender.text
        On Error Resume Next
        Dim wb As WebBrowser = TabControl.SelectedTab.Controls(0).Controls(0)
        If wb IsNot Nothing Then
            wb.Navigate(URL.Text)
        End If
    End Sub

    Private Sub HomeMenuGoHome5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HomeMenuGoHome5.Click
        URL.Text = sender.text
        On Error Resume Next
        Dim wb As WebBrowser = TabControl.SelectedTab.Controls(0).Controls(0)        
        If wb IsNot Nothing Then
            wb.Navigate(URL.Text)
        End If
    End Sub

    Private Sub TabContextMenuStripItemClose_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctl As Control = TabControl.GetChildAtPoint(MousePosition, GetChildAtPointSkip.None)
        ctl.ToString()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Dim tabp As TabPage
        tabp = TabControl.SelectedTab
        On Error Resume Next
        ' The selected tab may be the placeholder. Removing a page drops its browser and text box
        ' along with it, and no other record of the tab is kept, so the page is disposed with them.
        TabControl.TabPages.Remove(tabp)
        tabp.Dispose()
    End Sub
End Class
