<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuDefineUnits = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetUnits = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFlowAdjust = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLegalNotice = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblInlet = New System.Windows.Forms.Label()
        Me.lblOutlet = New System.Windows.Forms.Label()
        Me.lblStage0 = New System.Windows.Forms.Label()
        Me.ucInlet0 = New UnitConversion.UnitConvert()
        Me.ucOutlet0 = New UnitConversion.UnitConvert()
        Me.lblStage1 = New System.Windows.Forms.Label()
        Me.ucInlet1 = New UnitConversion.UnitConvert()
        Me.ucOutlet1 = New UnitConversion.UnitConvert()
        Me.lblStage2 = New System.Windows.Forms.Label()
        Me.ucInlet2 = New UnitConversion.UnitConvert()
        Me.ucOutlet2 = New UnitConversion.UnitConvert()
        Me.lblStage3 = New System.Windows.Forms.Label()
        Me.ucInlet3 = New UnitConversion.UnitConvert()
        Me.ucOutlet3 = New UnitConversion.UnitConvert()
        Me.lblStage4 = New System.Windows.Forms.Label()
        Me.ucInlet4 = New UnitConversion.UnitConvert()
        Me.ucOutlet4 = New UnitConversion.UnitConvert()
        Me.Grid1 = New System.Windows.Forms.DataGridView()
        Me.Grid2 = New System.Windows.Forms.DataGridView()
        Me.colOutlet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFlow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDefineUnits, Me.mnuSetUnits, Me.mnuFlowAdjust, Me.mnuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(884, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'mnuDefineUnits
        '
        Me.mnuDefineUnits.Name = "mnuDefineUnits"
        Me.mnuDefineUnits.Text = "&Define Units..."
        '
        'mnuSetUnits
        '
        Me.mnuSetUnits.Name = "mnuSetUnits"
        Me.mnuSetUnits.Text = "&Set Units..."
        '
        'mnuFlowAdjust
        '
        Me.mnuFlowAdjust.Name = "mnuFlowAdjust"
        Me.mnuFlowAdjust.Text = "&Flow Adjust..."
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLegalNotice, Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Text = "&Help"
        '
        'mnuLegalNotice
        '
        Me.mnuLegalNotice.Name = "mnuLegalNotice"
        Me.mnuLegalNotice.Text = "&Legal Notice..."
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Text = "&About..."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblInlet)
        Me.GroupBox1.Controls.Add(Me.lblOutlet)
        Me.GroupBox1.Controls.Add(Me.lblStage0)
        Me.GroupBox1.Controls.Add(Me.ucInlet0)
        Me.GroupBox1.Controls.Add(Me.ucOutlet0)
        Me.GroupBox1.Controls.Add(Me.lblStage1)
        Me.GroupBox1.Controls.Add(Me.ucInlet1)
        Me.GroupBox1.Controls.Add(Me.ucOutlet1)
        Me.GroupBox1.Controls.Add(Me.lblStage2)
        Me.GroupBox1.Controls.Add(Me.ucInlet2)
        Me.GroupBox1.Controls.Add(Me.ucOutlet2)
        Me.GroupBox1.Controls.Add(Me.lblStage3)
        Me.GroupBox1.Controls.Add(Me.ucInlet3)
        Me.GroupBox1.Controls.Add(Me.ucOutlet3)
        Me.GroupBox1.Controls.Add(Me.lblStage4)
        Me.GroupBox1.Controls.Add(Me.ucInlet4)
        Me.GroupBox1.Controls.Add(Me.ucOutlet4)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 190)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Stage pressures"
        '
        'lblInlet
        '
        Me.lblInlet.Location = New System.Drawing.Point(80, 20)
        Me.lblInlet.Name = "lblInlet"
        Me.lblInlet.Size = New System.Drawing.Size(160, 18)
        Me.lblInlet.Text = "Inlet"
        '
        'lblOutlet
        '
        Me.lblOutlet.Location = New System.Drawing.Point(250, 20)
        Me.lblOutlet.Name = "lblOutlet"
        Me.lblOutlet.Size = New System.Drawing.Size(160, 18)
        Me.lblOutlet.Text = "Outlet"
        '
        'lblStage0
        '
        Me.lblStage0.Location = New System.Drawing.Point(10, 45)
        Me.lblStage0.Name = "lblStage0"
        Me.lblStage0.Size = New System.Drawing.Size(65, 20)
        Me.lblStage0.TabIndex = 0
        Me.lblStage0.Text = "Stage 1"
        '
        'ucInlet0
        '
        Me.ucInlet0.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePressure
        Me.ucInlet0.ReturnUnit = "psiG"
        Me.ucInlet0.DisplayUnit = "psiG"
        Me.ucInlet0.FormatNumber = "######0.00"
        Me.ucInlet0.TextBoxWidth = 80
        Me.ucInlet0.Location = New System.Drawing.Point(80, 42)
        Me.ucInlet0.Name = "ucInlet0"
        Me.ucInlet0.Size = New System.Drawing.Size(160, 21)
        Me.ucInlet0.TabIndex = 5
        '
        'ucOutlet0
        '
        Me.ucOutlet0.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePressure
        Me.ucOutlet0.ReturnUnit = "psiG"
        Me.ucOutlet0.DisplayUnit = "psiG"
        Me.ucOutlet0.FormatNumber = "######0.00"
        Me.ucOutlet0.TextBoxWidth = 80
        Me.ucOutlet0.Location = New System.Drawing.Point(250, 42)
        Me.ucOutlet0.Name = "ucOutlet0"
        Me.ucOutlet0.Size = New System.Drawing.Size(160, 21)
        Me.ucOutlet0.TabIndex = 6
        '
        'lblStage1
        '
        Me.lblStage1.Location = New System.Drawing.Point(10, 73)
        Me.lblStage1.Name = "lblStage1"
        Me.lblStage1.Size = New System.Drawing.Size(65, 20)
        Me.lblStage1.TabIndex = 2
        Me.lblStage1.Text = "Stage 2"
        '
        'ucInlet1
        '
        Me.ucInlet1.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePressure
        Me.ucInlet1.ReturnUnit = "psiG"
        Me.ucInlet1.DisplayUnit = "psiG"
        Me.ucInlet1.FormatNumber = "######0.00"
        Me.ucInlet1.TextBoxWidth = 80
        Me.ucInlet1.Location = New System.Drawing.Point(80, 70)
        Me.ucInlet1.Name = "ucInlet1"
        Me.ucInlet1.Size = New System.Drawing.Size(160, 21)
        Me.ucInlet1.TabIndex = 7
        '
        'ucOutlet1
        '
        Me.ucOutlet1.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePressure
        Me.ucOutlet1.ReturnUnit = "psiG"
        Me.ucOutlet1.DisplayUnit = "psiG"
        Me.ucOutlet1.FormatNumber = "######0.00"
        Me.ucOutlet1.TextBoxWidth = 80
        Me.ucOutlet1.Location = New System.Drawing.Point(250, 70)
        Me.ucOutlet1.Name = "ucOutlet1"
        Me.ucOutlet1.Size = New System.Drawing.Size(160, 21)
        Me.ucOutlet1.TabIndex = 8
        '
        'lblStage2
        '
        Me.lblStage2.Location = New System.Drawing.Point(10, 101)
        Me.lblStage2.Name = "lblStage2"
        Me.lblStage2.Size = New System.Drawing.Size(65, 20)
        Me.lblStage2.TabIndex = 4
        Me.lblStage2.Text = "Stage 3"
        '
        'ucInlet2
        '
        Me.ucInlet2.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePressure
        Me.ucInlet2.ReturnUnit = "psiG"
        Me.ucInlet2.DisplayUnit = "psiG"
        Me.ucInlet2.FormatNumber = "######0.00"
        Me.ucInlet2.TextBoxWidth = 80
        Me.ucInlet2.Location = New System.Drawing.Point(80, 98)
        Me.ucInlet2.Name = "ucInlet2"
        Me.ucInlet2.Size = New System.Drawing.Size(160, 21)
        Me.ucInlet2.TabIndex = 9
        '
        'ucOutlet2
        '
        Me.ucOutlet2.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePressure
        Me.ucOutlet2.ReturnUnit = "psiG"
        Me.ucOutlet2.DisplayUnit = "psiG"
        Me.ucOutlet2.FormatNumber = "######0.00"
        Me.ucOutlet2.TextBoxWidth = 80
        Me.ucOutlet2.Location = New System.Drawing.Point(250, 98)
        Me.ucOutlet2.Name = "ucOutlet2"
        Me.ucOutlet2.Size = New System.Drawing.Size(160, 21)
        Me.ucOutlet2.TabIndex = 10
        '
        'lblStage3
        '
        Me.lblStage3.Location = New System.Drawing.Point(10, 129)
        Me.lblStage3.Name = "lblStage3"
        Me.lblStage3.Size = New System.Drawing.Size(65, 20)
        Me.lblStage3.TabIndex = 6
        Me.lblStage3.Text = "Stage 4"
        '
        'ucInlet3
        '
        Me.ucInlet3.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePressure
        Me.ucInlet3.ReturnUnit = "psiG"
        Me.ucInlet3.DisplayUnit = "psiG"
        Me.ucInlet3.FormatNumber = "######0.00"
        Me.ucInlet3.TextBoxWidth = 80
        Me.ucInlet3.Location = New System.Drawing.Point(80, 126)
        Me.ucInlet3.Name = "ucInlet3"
        Me.ucInlet3.Size = New System.Drawing.Size(160, 21)
        Me.ucInlet3.TabIndex = 11
        '
        'ucOutlet3
        '
        Me.ucOutlet3.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePressure
        Me.ucOutlet3.ReturnUnit = "psiG"
        Me.ucOutlet3.DisplayUnit = "psiG"
        Me.ucOutlet3.FormatNumber = "######0.00"
        Me.ucOutlet3.TextBoxWidth = 80
        Me.ucOutlet3.Location = New System.Drawing.Point(250, 126)
        Me.ucOutlet3.Name = "ucOutlet3"
        Me.ucOutlet3.Size = New System.Drawing.Size(160, 21)
        Me.ucOutlet3.TabIndex = 12
        '
        'lblStage4
        '
        Me.lblStage4.Location = New System.Drawing.Point(10, 157)
        Me.lblStage4.Name = "lblStage4"
        Me.lblStage4.Size = New System.Drawing.Size(65, 20)
        Me.lblStage4.TabIndex = 8
        Me.lblStage4.Text = "Stage 5"
        '
        'ucInlet4
        '
        Me.ucInlet4.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePressure
        Me.ucInlet4.ReturnUnit = "psiG"
        Me.ucInlet4.DisplayUnit = "psiG"
        Me.ucInlet4.FormatNumber = "######0.00"
        Me.ucInlet4.TextBoxWidth = 80
        Me.ucInlet4.Location = New System.Drawing.Point(80, 154)
        Me.ucInlet4.Name = "ucInlet4"
        Me.ucInlet4.Size = New System.Drawing.Size(160, 21)
        Me.ucInlet4.TabIndex = 13
        '
        'ucOutlet4
        '
        Me.ucOutlet4.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePressure
        Me.ucOutlet4.ReturnUnit = "psiG"
        Me.ucOutlet4.DisplayUnit = "psiG"
        Me.ucOutlet4.FormatNumber = "######0.00"
        Me.ucOutlet4.TextBoxWidth = 80
        Me.ucOutlet4.Location = New System.Drawing.Point(250, 154)
        Me.ucOutlet4.Name = "ucOutlet4"
        Me.ucOutlet4.Size = New System.Drawing.Size(160, 21)
        Me.ucOutlet4.TabIndex = 14
        '
        'Grid1
        '
        Me.Grid1.AllowUserToAddRows = False
        Me.Grid1.AllowUserToDeleteRows = False
        Me.Grid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid1.BackgroundColor = System.Drawing.Color.Silver
        Me.Grid1.Location = New System.Drawing.Point(12, 232)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.ReadOnly = True
        Me.Grid1.RowHeadersVisible = False
        Me.Grid1.Size = New System.Drawing.Size(860, 206)
        Me.Grid1.TabIndex = 3
        '
        'Grid2
        '
        Me.Grid2.AllowUserToAddRows = False
        Me.Grid2.AllowUserToDeleteRows = False
        Me.Grid2.BackgroundColor = System.Drawing.Color.Silver
        Me.Grid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colOutlet, Me.colFlow})
        Me.Grid2.Location = New System.Drawing.Point(448, 38)
        Me.Grid2.Name = "Grid2"
        Me.Grid2.ReadOnly = True
        Me.Grid2.RowHeadersVisible = False
        Me.Grid2.Size = New System.Drawing.Size(250, 184)
        Me.Grid2.TabIndex = 2
        '
        'colOutlet
        '
        Me.colOutlet.HeaderText = "Outlet"
        Me.colOutlet.Name = "colOutlet"
        Me.colOutlet.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colFlow
        '
        Me.colFlow.HeaderText = "Flow"
        Me.colFlow.Name = "colFlow"
        Me.colFlow.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colFlow.Width = 130
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(884, 450)
        Me.Controls.Add(Me.Grid2)
        Me.Controls.Add(Me.Grid1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Compressor Unit Staging"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuDefineUnits As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetUnits As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFlowAdjust As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLegalNotice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblInlet As System.Windows.Forms.Label
    Friend WithEvents lblOutlet As System.Windows.Forms.Label
    Friend WithEvents lblStage0 As System.Windows.Forms.Label
    Friend WithEvents ucInlet0 As UnitConversion.UnitConvert
    Friend WithEvents ucOutlet0 As UnitConversion.UnitConvert
    Friend WithEvents lblStage1 As System.Windows.Forms.Label
    Friend WithEvents ucInlet1 As UnitConversion.UnitConvert
    Friend WithEvents ucOutlet1 As UnitConversion.UnitConvert
    Friend WithEvents lblStage2 As System.Windows.Forms.Label
    Friend WithEvents ucInlet2 As UnitConversion.UnitConvert
    Friend WithEvents ucOutlet2 As UnitConversion.UnitConvert
    Friend WithEvents lblStage3 As System.Windows.Forms.Label
    Friend WithEvents ucInlet3 As UnitConversion.UnitConvert
    Friend WithEvents ucOutlet3 As UnitConversion.UnitConvert
    Friend WithEvents lblStage4 As System.Windows.Forms.Label
    Friend WithEvents ucInlet4 As UnitConversion.UnitConvert
    Friend WithEvents ucOutlet4 As UnitConversion.UnitConvert
    Friend WithEvents Grid1 As System.Windows.Forms.DataGridView
    Friend WithEvents Grid2 As System.Windows.Forms.DataGridView
    Friend WithEvents colOutlet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFlow As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
