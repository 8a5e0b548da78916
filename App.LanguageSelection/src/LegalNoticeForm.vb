' Shows a legal notice, records acceptance in the current user's registry, exits the program on
' rejection, and prints the notice. Printing copies the text into a field that each page event
' shortens by what it drew, so pages continue until nothing remains.
Imports Microsoft.Win32

Public Class LegalNoticeForm
    Dim strPrintText As String
    Private Sub LegalNoticeForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Puts the caret at the start with no text highlighted.
        txtLegal.SelectionStart = 0
        txtLegal.SelectionLength = 0
        txtLegal.Select()
    End Sub

    ''' <summary>
    ''' Ends the whole program at once.
    ''' </summary>
    Private Sub cmdReject_Click(sender As Object, e As EventArgs) Handles cmdReject.Click
        End
    End Sub

    Private Sub cmdAccept_Click(sender As Object, e As EventArgs) Handles cmdAccept.Click
        Dim Key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\NORLETEC's eRCM Unit Staging\", True)
        ' The flag is stored as the string "1" under the writable subkey opened above.
        Key.SetValue("LicenseAccept", "1")
        Key.Close()
        Me.Close()
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        ' Takes a snapshot so the paging code consumes a copy, not the text box.
        strPrintText = txtLegal.Text
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim intCharsFitted As Integer, intLinesFitted As Integer
        ' Counts how many characters fit inside the page margins with the form's font.
        e.Graphics.MeasureString(strPrintText, Font, e.MarginBounds.Size, StringFormat.GenericTypographic,
        intCharsFitted, intLinesFitted)
        e.Graphics.DrawString(strPrintText, Font, Brushes.Black, e.MarginBounds, StringFormat.GenericTypographic)
        ' For example, 5000 characters with 1800 fitting leaves 3200 for the next page.
        strPrintText = strPrintText.Substring(intCharsFitted)
        e.HasMorePages = strPrintText.Length > 0
    End Sub

End Class
