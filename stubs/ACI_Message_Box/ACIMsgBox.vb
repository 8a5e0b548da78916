' Stand-in for the outside ACI_Message_Box library (class ACIMsgBox), which cannot be had. Display
' shows a plain message box with the prompt and title; the custom button texts are not used.
Namespace ACI_Message_Box

    Public Class ACIMsgBox

        ''' <summary>
        ''' The button and icon bits of MsgBoxStyle and the MsgBoxResult values are the same numbers
        ''' as MessageBoxButtons, MessageBoxIcon and DialogResult.
        ''' </summary>
        Public Function Display(ByVal prompt As String, ByVal style As MsgBoxStyle, ByVal title As String, ByVal yesText As String, ByVal okText As String, ByVal noText As String, ByVal icon As Object, ByVal owner As Object) As MsgBoxResult
            Return CType(MessageBox.Show(prompt, title, CType(style And 7, MessageBoxButtons), CType(style And &H70, MessageBoxIcon)), MsgBoxResult)
        End Function
    End Class
End Namespace
