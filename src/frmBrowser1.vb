' Form subclass with no members of its own; all behavior comes from the base Form.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmBrowser1
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Read on load: if it is non-empty, it is added to the address list and navigated to.
	''' </summary>
	Public StartingAddress As String
	
	''' <summary>
	''' True only while the navigated handler rewrites the combo, so the selection change it causes
	''' does not navigate again.
	''' </summary>
	Private mbDontNavigateNow As Boolean
	
	
	Private Sub frmBrowser1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		MsgBox("Drag and Dropto Upload and Ctrl C/V to  Download")
        ' From here on, a failing statement, such as a Uri rejecting an address, is skipped and
        ' the next one runs.
        On Error Resume Next
        Show()
        Me.tbToolBar.Refresh()
        ' Runs the resize logic directly so the control widths match the client area before the
        ' address box is placed.
        frmBrowser1_Resize(Me, New System.EventArgs())
        ' Places the address box 50 twips from the left and 15 twips below the label; only X and Y
        ' are applied, so the zero sizes are ignored.
        cboAddress.SetBounds(CInt(VB6.TwipsToPixelsX(50)), CInt(VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.lblAddress.Top) + VB6.PixelsToTwipsY(Me.lblAddress.Height) + 15)), 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)

		If Len(StartingAddress) > 0 Then
			cboAddress.Text = StartingAddress
			cboAddress.Items.Add(cboAddress.Text)
			timTimer.Enabled = True
			Me.brwWebBrowser.Navigate(New System.Uri(StartingAddress))
        End If
        ' Twips are converted to pixels; at 96 dpi there are 15 twips per pixel, so 15000 twips
        ' gives 1000 px.
        Me.Width = CInt(VB6.TwipsToPixelsX(15000))
        Me.Height = CInt(VB6.TwipsToPixelsY(11500))
        Me.Top = CInt(VB6.TwipsToPixelsY(5500))
        Me.Left = CInt(VB6.TwipsToPixelsX(100))
        Me.brwWebBrowser.Navigate(New System.Uri("C:\"))
    End Sub
	
	''' <summary>
	''' Has no Handles clause; DocumentCompleted calls it.
	''' </summary>
	Private Sub brwWebBrowser_DownloadComplete()
        On Error Resume Next
        Me.Text = Me.brwWebBrowser.DocumentTitle
	End Sub
	
	
	Private Sub brwWebBrowser_NavigateComplete(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles brwWebBrowser.Navigated
		Dim i As Short
		Dim bDupe As Boolean
		
		Me.Text = Me.brwWebBrowser.DocumentTitle
		
		' If a match is found, i keeps its index, and RemoveAt uses it below.
		For i = 0 To (Me.cboAddress.Items.Count - 1)
            If VB6.GetItemString(Me.cboAddress, i) = Me.brwWebBrowser.Url.ToString Then
                bDupe = True
                Exit For
            End If
        Next i
		
		' Set before the edits because setting SelectedIndex fires SelectedIndexChanged. For
		' example, with [a, b, c] and a navigation to c, the list becomes [c, a, b].
		mbDontNavigateNow = True
		If bDupe Then
			Me.cboAddress.Items.RemoveAt(i)
		End If
		
		Me.cboAddress.Items.Insert(0, Me.brwWebBrowser.Url.ToString)
		Me.cboAddress.SelectedIndex = 0
		
		mbDontNavigateNow = False
	End Sub
	
	Private Sub cboAddress_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboAddress.SelectedIndexChanged
		
		If mbDontNavigateNow Then Exit Sub
		
		timTimer.Enabled = True
		
		Me.brwWebBrowser.Navigate(New System.Uri(cboAddress.Text))
		
	End Sub
	
	Private Sub cboAddress_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboAddress.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        On Error Resume Next

        ' Enter navigates to the typed text through the same path as choosing an item.
        If KeyAscii = System.Windows.Forms.Keys.Return Then
            cboAddress_SelectedIndexChanged(cboAddress, New System.EventArgs())
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	
	Private Sub frmBrowser1_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		' resize things
        Me.cboAddress.Width = CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.ClientRectangle.Width) - 100))
        Me.brwWebBrowser.Width = CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.ClientRectangle.Width) - 100))
        ' The height is the client height minus the bottom of the address panel, minus a 100-twip
        ' margin.
        Me.brwWebBrowser.Height = CInt(VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.ClientRectangle.Height) - (VB6.PixelsToTwipsY(Me.picAddress.Top) + VB6.PixelsToTwipsY(Me.picAddress.Height)) - 100))

    End Sub
	
	
	''' <summary>
	''' Polls the browser until IsBusy is false, then stops itself and shows the page title.
	''' </summary>
	Private Sub timTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timTimer.Tick
		If Not Me.brwWebBrowser.IsBusy Then
			timTimer.Enabled = False
            Me.Text = Me.brwWebBrowser.DocumentTitle

        Else
            Me.Text = "Working..."
		End If
	End Sub
	
	''' <summary>
	''' Handles all six buttons and dispatches on ToolTipText, so the tooltips must match these
	''' strings exactly; any other text only starts the timer.
	''' </summary>
	Private Sub tbToolBar_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _tbToolBar_Button6.Click, _tbToolBar_Button5.Click, _tbToolBar_Button4.Click, _tbToolBar_Button3.Click, _tbToolBar_Button2.Click, _tbToolBar_Button1.Click
		Dim Button As System.Windows.Forms.ToolStripItem = eventSender
        On Error Resume Next
        timTimer.Enabled = True
        ' String comparison
        Select Case Button.ToolTipText
            Case "Back"
                Me.brwWebBrowser.GoBack()
            Case "Forward"
                Me.brwWebBrowser.GoForward()
            Case "Refresh"
                Me.brwWebBrowser.Refresh()
            Case "Home"
                Me.brwWebBrowser.GoHome()
            Case "Search"
                Me.brwWebBrowser.GoSearch()
            Case "Stop"
                ' The timer is stopped first so it cannot overwrite the title with "Working..."
                ' again.
                timTimer.Enabled = False
                Me.brwWebBrowser.Stop()
                Me.Text = Me.brwWebBrowser.DocumentTitle
        End Select
    End Sub
	
    Private Sub brwWebBrowser_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles brwWebBrowser.DocumentCompleted
        brwWebBrowser_DownloadComplete()
    End Sub
End Class
