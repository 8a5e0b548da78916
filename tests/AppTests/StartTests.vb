' Start, legal notice and About.
Imports System.Drawing.Printing

Public Class StartTests

    <Fact>
    Public Sub StartShowsNoticeFirstThenSetsUpLayoutAndChannels()
        Ui.Run(Sub() Ui.WithLicense("0", Sub()
            ' A fresh layout and cleared channels let the test see that startup creates them.
            ScreenHelpers.Layout = New ScreenHelpers.PrintLayout
            Array.Clear(ScreenHelpers.Channels, 0, ScreenHelpers.Channels.Length)
            Dim e = Ui.Startup(Sub(f)
                ' While the notice is open the layout is still unset, so set-up waits until the
                ' notice is accepted.
                Assert.Null(ScreenHelpers.Layout.Labels)
                DirectCast(f, LegalNoticeForm).cmdAccept.PerformClick()
            End Sub)
            ' A Cancel of False lets the framework go on to the main window.
            Assert.False(e.Cancel)
            With ScreenHelpers.Layout
                Assert.Equal(31, .Labels.Length)
                ' These are the default units that startup picks for each quantity.
                Assert.Equal({"psiG", "psiA", "° F", "MMscfd", "scf/hr", "HP"}, {.m_PressureUOMs, .m_AbsPressureUOMs, .m_TemperatureUOMs, .m_FlowRateUOMs, .m_FuelRateUOMs, .m_LoadUOM})
                Assert.Equal({14.696!, 14.696!, 60.0!}, {.AtmPressure, .BasePressure, .BaseTemperature})
            End With
            Assert.Equal(31, ScreenHelpers.Channels.Length)
            Assert.All(ScreenHelpers.Channels, Sub(c) Assert.NotNull(c))
            ' OnCreateMainForm has to hand the framework My.Forms' default instance, which the
            ' framework keeps in a non-public property.
            Ui.Invoke(My.Application, "OnCreateMainForm")
            Assert.Same(My.Forms.MainForm, GetType(ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(My.Application))
        End Sub))
    End Sub

    <Fact>
    Public Sub NoticeClosedWithoutAcceptEndsStartAndAcceptedStartSkipsIt()
        Ui.Run(Sub() Ui.WithLicense("0", Sub()
            ' Closing the notice without accepting cancels the start and leaves the stored licence
            ' at "0".
            Assert.True(Ui.Startup(Sub(f) f.Close()).Cancel)
            Assert.Equal("0", Ui.License())
        End Sub))
        ' With no handlers, Drive fails if any form opens, so an accepted licence shows no notice.
        Ui.Run(Sub() Ui.WithLicense("1", Sub() Assert.False(Ui.Startup().Cancel)))
    End Sub

    <Fact>
    Public Sub AcceptFromMainWindowStoresLicenseAndCloses()
        Ui.Run(Sub() Ui.WithLicense("0", Sub()
            Dim main = Ui.Main()
            ' The notice opened from the menu stores the acceptance and closes itself.
            Ui.Drive(Sub() main.mnuLegalNotice.PerformClick(), Sub(f) DirectCast(f, LegalNoticeForm).cmdAccept.PerformClick())
            Assert.Equal("1", Ui.License())
        End Sub))
    End Sub

    <Fact>
    Public Sub PrintPagesTheNoticeText()
        Ui.Run(Sub()
            Using form As New LegalNoticeForm
                form.Show()
                ' A short notice fits on one page.
                Assert.Equal(1, PrintedPages(form))
                ' 300 lines overflow one page; the range only checks that the text is paged, not
                ' exact pagination.
                form.txtLegal.Text = String.Join(vbCrLf, Enumerable.Range(1, 300).Select(Function(n) "Line " & n & " of the notice"))
                Assert.InRange(PrintedPages(form), 3, 40)
            End Using
        End Sub)
    End Sub

    ''' <summary>
    ''' Print as the button runs it; there is no printer here, so the print dialog is cancelled and the
    ''' pages are drawn as PrintDocument draws them, page after page while HasMorePages.
    ''' </summary>
    Private Function PrintedPages(ByVal form As LegalNoticeForm) As Integer
        ' The print dialog is closed unanswered, as if cancelled.
        Ui.Drive(Sub() form.cmdPrint.PerformClick(), Sub(d) d.Close())
        Using page As New Bitmap(850, 1100), g = Graphics.FromImage(page)
            Dim e As PrintPageEventArgs
            ' The cap of 100 pages stops the loop if HasMorePages never turns False.
            Do
                ' The margins are a 650 by 900 area inside an 850 by 1100 page.
                e = New PrintPageEventArgs(g, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, 850, 1100), Nothing)
                Ui.Invoke(form.PrintDocument1, "OnPrintPage", e)
                PrintedPages += 1
            Loop While e.HasMorePages AndAlso PrintedPages < 100
        End Using
    End Function

    <Fact>
    Public Sub AboutShowsVersionsAndKeyOrClickCloses()
        Ui.Run(Sub()
            Dim main = Ui.Main()
            Dim exe = GetType(MainForm).Assembly
            Ui.Drive(Sub() main.mnuAbout.PerformClick(), Sub(f)
                Dim about = DirectCast(f, AboutForm)
                ' The labels combine fixed text with the exe's version and file time and the
                ' kernel assembly's version.
                Assert.Equal("Version: " & exe.GetName().Version.ToString, about.lblVersion.Text)
                Assert.Equal("Publish Date: " & File.GetLastWriteTime(exe.Location).ToShortDateString, about.lblPublishDate.Text)
                Assert.Equal("Kernel Version: " & GetType(eRCM_Kernel.eRCM_KernelControl).Assembly.GetName().Version.ToString, about.lblKernelVers.Text)
                ' Escape has to close the About form; Drive fails if it stays open.
                Ui.Invoke(about, "OnKeyDown", New KeyEventArgs(Keys.Escape))
            End Sub)
            ' A left click on the version label closes it too.
            Ui.Drive(Sub() main.mnuAbout.PerformClick(), Sub(f) Ui.Invoke(DirectCast(f, AboutForm).lblVersion, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
        End Sub)
    End Sub
End Class
