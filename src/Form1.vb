''' <summary>
''' Main window whose About menu item opens the about box modelessly.
''' </summary>
Public Class Form1

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.Show()
    End Sub

End Class
