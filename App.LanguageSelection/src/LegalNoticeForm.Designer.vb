Imports System.ComponentModel
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LegalNoticeForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LegalNoticeForm))
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdReject = New System.Windows.Forms.Button()
        Me.cmdAccept = New System.Windows.Forms.Button()
        Me.txtLegal = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'cmdReject
        '
        Me.cmdReject.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.cmdReject, "cmdReject")
        Me.cmdReject.Name = "cmdReject"
        Me.cmdReject.UseVisualStyleBackColor = False
        '
        'cmdAccept
        '
        Me.cmdAccept.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.cmdAccept, "cmdAccept")
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.UseVisualStyleBackColor = False
        '
        'txtLegal
        '
        resources.ApplyResources(Me.txtLegal, "txtLegal")
        Me.txtLegal.Name = "txtLegal"
        Me.txtLegal.ReadOnly = True
        '
        'frmLegal
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdReject)
        Me.Controls.Add(Me.cmdAccept)
        Me.Controls.Add(Me.txtLegal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLegal"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents cmdPrint As Button
    Friend WithEvents cmdReject As Button
    Friend WithEvents cmdAccept As Button
    Friend WithEvents txtLegal As TextBox
End Class
