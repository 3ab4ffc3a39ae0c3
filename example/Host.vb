' Example host: does the flight-simulator host window's part for the WWW control and no more.
' It shows one WWW in a window and asks its public callbacks as that host would.
Module Host
    Sub Main()
        Dim browser As New FSCopWWW.WWW()
        Dim window As New Form()
        window.Text = "FSCopWWW"
        window.ClientSize = browser.Size
        browser.Dock = DockStyle.Fill
        window.Controls.Add(browser)
        Dim kept As Size = window.Size

        ' Sizeable may refuse a resize; Sizing hands back the size the window is to take.
        AddHandler window.Resize,
            Sub()
                If window.Size = kept Then Return
                If browser.Sizeable() Then
                    Dim width As Long = window.Width
                    Dim height As Long = window.Height
                    If browser.Sizing(0, width, height) Then kept = New Size(width, height)
                End If
                window.Size = kept
            End Sub
        AddHandler window.Deactivate,
            Sub()
                If Not browser.CanDeactivate() Then window.Activate()
            End Sub
        AddHandler window.FormClosing,
            Sub(sender As Object, e As FormClosingEventArgs)
                e.Cancel = Not browser.Closeable()
            End Sub

        Application.Run(window)
    End Sub
End Module
