' Fills the about box's labels when it loads, and closes it on a click or key press.
Imports System.IO
Imports System.Reflection


Public Class AboutForm

    Private Sub AboutForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The publish date is the running assembly file's last-write time, so rewriting the file
        ' changes it.
        Dim AssemblyLastWriteTime = File.GetLastWriteTime(Reflection.Assembly.GetExecutingAssembly().Location).ToShortDateString
        lblVersion.Text = "Version: " & My.Application.Info.Version.ToString
        lblPublishDate.Text = "Publish Date: " & AssemblyLastWriteTime
        lblCopyright.Text = My.Application.Info.Copyright
        lblKernelVers.Text = "Kernel Version: " & ScreenHelpers.Channels(1).KernelVersion()

    End Sub

    ''' <summary>
    ''' Clicks on the picture or on any label also close the form, not only clicks on the form's
    ''' background.
    ''' </summary>
    Private Sub AboutForm_MouseClick(sender As Object, e As MouseEventArgs) Handles MyBase.MouseClick, PictureBox1.MouseClick, lblPublishDate.MouseClick, lblVersion.MouseClick, lblCopyright.MouseClick, lblKernelVers.MouseClick
        Me.Close()
    End Sub

    Private Sub AboutForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Me.Close()
    End Sub


End Class
