Imports Microsoft.Win32

''' <summary>
''' Each test gets a new frmBrowser1 from BrowserTest, already on its first page, and Dispose closes
''' it; the assembly attribute keeps the tests from running at once, since they share the message
''' loop and the registry.
''' </summary>
Public Class NavigationTests
    Inherits BrowserTest

    ' Job 2.
    <Fact> Public Sub EnterGoesToTheTypedAddress()
        Dim typed = Page("Typed page")
        Go(typed)
        Assert.Equal(typed, Address())
        ' The caption comes from the page's title element, which the engine's Fetch reads from the
        ' file that Page wrote.
        Assert.Equal("Typed page", form.Text)
    End Sub

    ' Job 2: New Uri rejects a word; the error is ignored and nothing moves.
    <Fact> Public Sub TextThatIsNoAddressGoesNowhere()
        Dim before = Address()
        Go("hello")
        Assert.Equal(before, Address())
    End Sub

    ' Job 3: the list's own rewrite after the load starts no second navigation.
    <Fact> Public Sub PickingAnAddressFromTheListGoesThereOnce()
        Dim a = Page("A"), b = Page("B")
        Go(a)
        Go(b)
        Dim navigations = 0
        ' The handler is added after both loads, so it counts only the navigations that the pick
        ' causes.
        AddHandler form.brwWebBrowser.Navigating, Sub() navigations += 1
        form.cboAddress.SelectedIndex = form.cboAddress.Items.IndexOf(a)
        WaitIdle(form)
        Assert.Equal(a, Address())
        Assert.Equal(1, navigations)
    End Sub

    ' Job 4.
    <Fact> Public Sub EachAddressStandsOnceWithTheNewestFirstAndShown()
        Dim a = Page("A"), b = Page("B")
        Go(a)
        Go(b)
        Go(a)
        Assert.Equal({a, b, "file:///C:/"}, form.cboAddress.Items.Cast(Of String)())
        Assert.Equal(a, form.cboAddress.Text)
    End Sub

    ' Job 5: Home and Search go where the registry points them.
    <Fact> Public Sub ToolbarButtonsDoTheirJobs()
        Dim a = Page("A"), b = Page("B"), home = Page("Home page"), search = Page("Search page")
        ' The engine's Home reads Start Page from this key and falls back to about:blank when it
        ' is missing, so the value must be set before the click.
        Using main = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Internet Explorer\Main"), searchPage = main.CreateSubKey("Search Page")
            main.SetValue("Start Page", home)
            searchPage.SetValue("Default_Search_URL", search)
            Try
                Go(a)
                Go(b)
                Click("Back")
                Assert.Equal(a, Address())
                Click("Forward")
                Assert.Equal(b, Address())
                Dim completed = 0
                AddHandler form.brwWebBrowser.DocumentCompleted, Sub() completed += 1
                Click("Refresh")
                ' Refresh reloads the current entry through one Start, so exactly one
                ' DocumentCompleted is raised.
                Assert.Equal(1, completed)
                Assert.Equal(b, Address())
                ' Stop before the load of a ends: b stays, with its title.
                form.brwWebBrowser.Navigate(New Uri(a))
                Click("Stop")
                For i = 1 To 20
                    Application.DoEvents()
                    Threading.Thread.Sleep(10)
                Next
                Assert.Equal(b, Address())
                Assert.Equal("B", form.Text)
                Click("Home")
                Assert.Equal(home, Address())
                Click("Search")
                Assert.Equal(search, Address())
                Assert.Equal("Search page", form.Text)
            Finally
                ' The values are removed even on failure, so later tests don't inherit them.
                main.DeleteValue("Start Page")
                searchPage.DeleteValue("Default_Search_URL")
            End Try
        End Using
    End Sub

    Private Sub Click(ByVal toolTipText As String)
        ' Single throws unless exactly one toolbar item has this tooltip.
        form.tbToolBar.Items.Cast(Of ToolStripItem)().Single(Function(button) button.ToolTipText = toolTipText).PerformClick()
        WaitIdle(form)
    End Sub

    ' Job 6: "Working..." while a page on a slow server loads, then the page's title.
    <Fact> Public Sub CaptionShowsWorkingWhileBusyThenThePageTitle()
        Dim server As New Net.HttpListener
        Dim port = New Random().Next(20000, 60000)
        server.Prefixes.Add("http://127.0.0.1:" & port & "/")
        server.Start()
        Try
            ' The request stays unanswered until the response is closed, which keeps the download
            ' blocked on the worker thread and the browser busy, so the caption can be seen
            ' reading Working....
            Dim answered = server.BeginGetContext(Nothing, Nothing)
            TypeAddress("http://127.0.0.1:" & port & "/")
            WaitUntil(Function() form.Text = "Working...", "the caption never read Working...")
            Assert.Equal("Working...", form.Text)
            Dim html = Text.Encoding.UTF8.GetBytes("<html><head><title>Served page</title></head></html>")
            Dim response = server.EndGetContext(answered).Response
            response.ContentLength64 = html.Length
            response.OutputStream.Write(html, 0, html.Length)
            response.Close()
            WaitIdle(form)
            Assert.Equal("Served page", form.Text)
        Finally
            server.Close()
        End Try
    End Sub
End Class
