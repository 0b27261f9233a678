''' <summary>
''' Shows a page in an embedded browser and lets the user drop that page's address from the main
''' form's ImageList. The window opens near the top-left of the screen, and the browser is resized
''' with it. Closing blanks the browser and hides the form rather than disposing it, so the same
''' instance can be shown again.
''' </summary>
Public Class frmPreview
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub frmPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 40
        Me.Left = 50
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' Loading a blank page clears the old page, so it is no longer shown while the form is
        ' hidden.
        PreviewBrowser.Navigate("about:blank")
        Me.Hide() 'close dialogue

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        ' The browser stays 80 pixels shorter and 30 pixels narrower than the form whenever the
        ' form is resized.
        PreviewBrowser.Height = Me.Height - 80
        PreviewBrowser.Width = Me.Width - 30

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim X As Integer
        Dim checkstring As String

        checkstring = PreviewBrowser.LocationURL
        ' The loop counts down so that removing an item does not shift the entries still to be
        ' checked. Every entry equal to the shown address is removed, and the form hides after the
        ' first match.
        For X = CT.frmMain.ImageList.Items.Count - 1 To 0 Step -1
            If CT.frmMain.ImageList.Items.Item(X) = checkstring Then
                CT.frmMain.ImageList.Items.Remove(CT.frmMain.ImageList.Items.Item(X))
                Me.Hide()
            End If
        Next X

    End Sub
End Class
