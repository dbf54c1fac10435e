''' <summary>
''' Empty MDI container; each frmBrowser1 sets itself as a child when constructed.
''' </summary>
Friend Class MDIForm1
	Inherits System.Windows.Forms.Form

End Class
