Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

Public Class JobTests

    <Fact>
    Public Sub StartCreatesForm1AsMainForm()
        Dim app As New Global.GPSassist.My.MyApplication()
        Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic
        ' OnCreateMainForm is protected, so it is reached through reflection with NonPublic flags;
        ' the test expects it to assign MainForm.
        app.GetType().GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Dim main = app.GetType().GetProperty("MainForm", flags).GetValue(app)
        Assert.IsType(Of Global.GPSassist.Form1)(main)
    End Sub

    <Fact>
    Public Sub AboutItemShowsFilledBoxModelessAndOkClosesIt()
        Using main As New Global.GPSassist.Form1()
            main.Show()
            ' The second pass checks that About still opens a working box after the first one was
            ' disposed.
            For Each pass In {1, 2}
                main.AboutToolStripMenuItem.PerformClick()
                ' Single fails on zero or several open boxes, so a click must not stack boxes.
                Dim about = Application.OpenForms.OfType(Of Global.GPSassist.frmAbout)().Single()
                Assert.True(about.Visible)
                Assert.False(about.Modal)
                Assert.Equal("About GPS Assist Tool", about.Text)
                Assert.Equal("GPS Assist Tool", about.LabelProductName.Text)
                Assert.Equal("Version 1.0.0.0", about.LabelVersion.Text)
                Assert.NotEqual("Copyright", about.LabelCopyright.Text)
                Assert.NotEqual("Company Name", about.LabelCompanyName.Text)
                Assert.NotNull(about.LogoPictureBox.Image)
                about.OKButton.PerformClick()
                ' Closing the modeless box disposes it, so the next pass needs a fresh instance.
                Assert.True(about.IsDisposed)
            Next
        End Using
    End Sub

End Class
