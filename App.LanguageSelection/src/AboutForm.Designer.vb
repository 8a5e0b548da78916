<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AboutForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.lblPublishDate = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblKernelVers = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCopyright
        '
        Me.lblCopyright.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyright.Location = New System.Drawing.Point(-1, 372)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(390, 19)
        Me.lblCopyright.TabIndex = 11
        Me.lblCopyright.Text = "COPYRIGHT INO HERE FROM ASSEMBLY INFORMATION"
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblCopyright, "Click here to close this window.")
        '
        'lblPublishDate
        '
        Me.lblPublishDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPublishDate.Location = New System.Drawing.Point(3, 421)
        Me.lblPublishDate.Name = "lblPublishDate"
        Me.lblPublishDate.Size = New System.Drawing.Size(221, 19)
        Me.lblPublishDate.TabIndex = 9
        Me.lblPublishDate.Text = "Publish Date:"
        Me.ToolTip1.SetToolTip(Me.lblPublishDate, "Click here to close this window.")
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(3, 400)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(221, 19)
        Me.lblVersion.TabIndex = 8
        Me.lblVersion.Text = "Version:"
        Me.ToolTip1.SetToolTip(Me.lblVersion, "Click here to close this window.")
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = Global.App.LanguageSelection.My.Resources.Resources.eRCM_Unit_Staging_Splash_2023
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(389, 370)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Click here to close this window.")
        '
        'lblKernelVers
        '
        Me.lblKernelVers.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKernelVers.Location = New System.Drawing.Point(3, 443)
        Me.lblKernelVers.Name = "lblKernelVers"
        Me.lblKernelVers.Size = New System.Drawing.Size(221, 19)
        Me.lblKernelVers.TabIndex = 12
        Me.lblKernelVers.Text = "Kernel Version:"
        Me.ToolTip1.SetToolTip(Me.lblKernelVers, "Click here to close this window.")
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(399, 466)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblKernelVers)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblPublishDate)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ToolTip1.SetToolTip(Me, "Click here to close this window.")
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblCopyright As Label
    Friend WithEvents lblPublishDate As Label
    Friend WithEvents lblVersion As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents lblKernelVers As Label
End Class
