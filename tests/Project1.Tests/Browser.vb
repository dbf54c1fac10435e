<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Drives frmBrowser1 as the program joins it, with the stand-in engine of the browser pane.
Public MustInherit Class BrowserTest
    Implements IDisposable

    Private Shared ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "Project1.Tests")).FullName

    ' A new frmBrowser1, past the message box that its load shows, with its first page loaded.
    Friend ReadOnly form As frmBrowser1 = Open()

    Friend Shared Function Open() As frmBrowser1
        Environment.SetEnvironmentVariable("MONO_BROWSER_ENGINE", "webkit")
        Using closer As New Timer With {.Interval = 50, .Enabled = True}
            AddHandler closer.Tick, AddressOf CloseMessageBoxes
            Dim browser As New frmBrowser1
            browser.Show()
            WaitIdle(browser)
            Return browser
        End Using
    End Function

    ' Mono's message box is a form of its own; returns whether one was open.
    Friend Shared Function CloseMessageBoxes() As Boolean
        Dim boxes = Application.OpenForms.Cast(Of Form)().Where(Function(f) Not TypeOf f Is frmBrowser1 AndAlso Not TypeOf f Is MDIForm1).ToList()
        boxes.ForEach(Sub(box) box.Close())
        Return boxes.Any()
    End Function

    Friend Shared Sub WaitIdle(ByVal browser As frmBrowser1)
        WaitUntil(Function() Not browser.brwWebBrowser.IsBusy, "the page did not finish loading")
    End Sub

    ' Runs the message loop until done holds, for 10 seconds at most.
    Friend Shared Sub WaitUntil(ByVal done As Func(Of Boolean), ByVal failure As String)
        Dim deadline = Date.Now.AddSeconds(10)
        Do
            Application.DoEvents()
        Loop Until done() OrElse Date.Now > deadline
        Assert.True(done(), failure)
    End Sub

    ' A page of the test's own with this title; its address as the browser writes it.
    Protected Shared Function Page(ByVal title As String) As String
        Dim file = Path.Combine(folder, title & ".html")
        IO.File.WriteAllText(file, "<html><head><title>" & title & "</title></head><body></body></html>")
        Return New Uri(file).ToString()
    End Function

    ' Types the text in the address box and presses Enter.
    Protected Sub TypeAddress(ByVal text As String)
        form.cboAddress.Text = text
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.cboAddress, {New KeyPressEventArgs(ChrW(13))})
    End Sub

    Protected Sub Go(ByVal address As String)
        TypeAddress(address)
        WaitIdle(form)
    End Sub

    Protected Function Address() As String
        Return form.brwWebBrowser.Url.ToString()
    End Function

    ' Closing the MDI window closes frmBrowser1 with it.
    Public Sub Dispose() Implements IDisposable.Dispose
        form.MdiParent.Close()
        Application.DoEvents()
    End Sub
End Class
