Public Class StartTests
    ' Jobs 1 and 8, through the program's own Main.
    <Fact> Public Sub StartShowsTheBrowserInTheMdiWindowAndClosingThatWindowEndsTheProgram()
        Environment.SetEnvironmentVariable("MONO_BROWSER_ENGINE", "webkit")
        Dim boxShown = False, closedAt As Date? = Nothing, quitTimedOut = False
        Dim browser As frmBrowser1 = Nothing, parent As Form = Nothing, parentVisible = False
        Dim size As Size = Nothing, caption As String = Nothing, shownAddress As String = Nothing
        Using watcher As New Timer With {.Interval = 50, .Enabled = True}
            AddHandler watcher.Tick,
                Sub()
                    If closedAt.HasValue Then
                        quitTimedOut = Date.Now > closedAt.Value.AddSeconds(5)
                        If quitTimedOut Then Application.ExitThread()
                        Return
                    End If
                    If BrowserTest.CloseMessageBoxes() Then boxShown = True : Return
                    browser = Application.OpenForms.OfType(Of frmBrowser1)().FirstOrDefault()
                    If browser Is Nothing OrElse browser.brwWebBrowser.IsBusy Then Return
                    parent = browser.MdiParent
                    parentVisible = parent.Visible
                    size = browser.Size
                    caption = browser.Text
                    shownAddress = browser.cboAddress.Text
                    closedAt = Date.Now
                    parent.Close()
                End Sub
            Global.Project1.My.MyApplication.Main(New String() {})
        End Using
        Assert.True(boxShown)
        Assert.IsType(Of MDIForm1)(parent)
        Assert.Equal("Syrinia Softwares", parent.Text)
        Assert.True(parentVisible)
        Assert.InRange(size.Width, 999, 1001)
        Assert.InRange(size.Height, 766, 768)
        ' C:\ can't be read here: the load still completes, with the error as the title.
        Assert.Equal("file:///C:/", shownAddress)
        Assert.NotEmpty(caption)
        Assert.False(quitTimedOut, "closing the MDI window did not end the program")
        Assert.True(browser.IsDisposed)
    End Sub
End Class

Public Class ResizeTests
    Inherits BrowserTest

    ' Job 7: 100 twips are about 7 pixels at 96 DPI. The pane always reaches below the client area, so
    ' the form's scroll bars come and go as it resizes: with scrolling off, the client area that the
    ' form's handler saw is read in the same Resize event.
    <Fact> Public Sub AddressBoxAndBrowserFollowTheClientArea()
        form.AutoScroll = False
        Dim client As Size, belowPanel As Integer
        AddHandler form.Resize,
            Sub()
                client = form.ClientRectangle.Size
                belowPanel = client.Height - form.picAddress.Bottom
            End Sub
        form.ClientSize = New Size(800, 600)
        Assert.Equal(800, client.Width)
        Assert.InRange(client.Width - form.cboAddress.Width, 6, 8)
        Assert.InRange(client.Width - form.brwWebBrowser.Width, 6, 8)
        Assert.InRange(belowPanel - form.brwWebBrowser.Height, 6, 8)
    End Sub
End Class
