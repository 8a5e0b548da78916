<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DefineUnitsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DefineUnitsForm))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ucBaseTemp = New UnitConversion.UnitConvert()
        Me.ucBasePress = New UnitConversion.UnitConvert()
        Me.ucAtmPress = New UnitConversion.UnitConvert()
        Me.cmdContinue = New System.Windows.Forms.Button()
        Me.Grid1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label3 = New App.LanguageSelection.AutoRefreshLabel()
        Me.Label4 = New App.LanguageSelection.AutoRefreshLabel()
        Me.Label5 = New App.LanguageSelection.AutoRefreshLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ucBaseTemp
        '
        Me.ucBaseTemp.ActualText = "60.00"
        Me.ucBaseTemp.AtmPressure = 14.696!
        Me.ucBaseTemp.AutoAdjustMinMax = False
        Me.ucBaseTemp.BackColor = System.Drawing.Color.Transparent
        Me.ucBaseTemp.BasePressurePSIA = 14.696!
        Me.ucBaseTemp.BaseTemperatureR = 519.67!
        Me.ucBaseTemp.BaseZ = 0.9971!
        Me.ucBaseTemp.ControlFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucBaseTemp.Density_g_cm3 = 1.0!
        Me.ucBaseTemp.DisplayUnit = "° F"
        Me.ucBaseTemp.DisplayUnitType = UnitConversion.UnitTypeEnum.TypeTemperature
        Me.ucBaseTemp.DisplayValue = 60.0!
        resources.ApplyResources(Me.ucBaseTemp, "ucBaseTemp")
        Me.ucBaseTemp.FormatNumber = "######0.00"
        Me.ucBaseTemp.HideRightSide = False
        Me.ucBaseTemp.HideSlider = False
        Me.ucBaseTemp.HideTooltipOnTextbox = False
        Me.ucBaseTemp.LockedUnitBackColor = System.Drawing.Color.LightGray
        Me.ucBaseTemp.LockText = False
        Me.ucBaseTemp.LockUnits = False
        Me.ucBaseTemp.Max = 99999.0!
        Me.ucBaseTemp.Min = -99999.0!
        Me.ucBaseTemp.MoleWeight = 16.94745!
        Me.ucBaseTemp.Name = "ucBaseTemp"
        Me.ucBaseTemp.Redraw = True
        Me.ucBaseTemp.ReturnUnit = "° F"
        Me.ucBaseTemp.ReturnValue = 60.0!
        Me.ucBaseTemp.ScrollBarLargeChange = 100
        Me.ucBaseTemp.ScrollBarMax = 10099
        Me.ucBaseTemp.ScrollBarMin = 0
        Me.ucBaseTemp.ScrollBarSmallChange = 10
        Me.ucBaseTemp.ShowOnlyUnits = False
        Me.ucBaseTemp.SpecificGravity = 0.585!
        Me.ucBaseTemp.SuppressMsgs = True
        Me.ucBaseTemp.TextBackColor = System.Drawing.Color.White
        Me.ucBaseTemp.TextBoxBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ucBaseTemp.TextBoxWidth = 78
        Me.ucBaseTemp.TextForeColor = System.Drawing.Color.Black
        Me.ucBaseTemp.TurnsPerInch = 8.0!
        Me.ucBaseTemp.UnitsBackColor = System.Drawing.Color.PeachPuff
        Me.ucBaseTemp.UnitsForeColor = System.Drawing.Color.Black
        '
        'ucBasePress
        '
        Me.ucBasePress.ActualText = "14.70"
        Me.ucBasePress.AtmPressure = 14.696!
        Me.ucBasePress.AutoAdjustMinMax = False
        Me.ucBasePress.BackColor = System.Drawing.Color.Transparent
        Me.ucBasePress.BasePressurePSIA = 14.696!
        Me.ucBasePress.BaseTemperatureR = 519.67!
        Me.ucBasePress.BaseZ = 0.9971!
        Me.ucBasePress.ControlFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucBasePress.Density_g_cm3 = 1.0!
        Me.ucBasePress.DisplayUnit = "psiA"
        Me.ucBasePress.DisplayUnitType = UnitConversion.UnitTypeEnum.TypeAbsPressure
        Me.ucBasePress.DisplayValue = 14.7!
        resources.ApplyResources(Me.ucBasePress, "ucBasePress")
        Me.ucBasePress.FormatNumber = "######0.00"
        Me.ucBasePress.HideRightSide = False
        Me.ucBasePress.HideSlider = False
        Me.ucBasePress.HideTooltipOnTextbox = False
        Me.ucBasePress.LockedUnitBackColor = System.Drawing.Color.LightGray
        Me.ucBasePress.LockText = False
        Me.ucBasePress.LockUnits = False
        Me.ucBasePress.Max = 99999.0!
        Me.ucBasePress.Min = -99999.0!
        Me.ucBasePress.MoleWeight = 16.94745!
        Me.ucBasePress.Name = "ucBasePress"
        Me.ucBasePress.Redraw = True
        Me.ucBasePress.ReturnUnit = "psiA"
        Me.ucBasePress.ReturnValue = 14.7!
        Me.ucBasePress.ScrollBarLargeChange = 100
        Me.ucBasePress.ScrollBarMax = 10099
        Me.ucBasePress.ScrollBarMin = 0
        Me.ucBasePress.ScrollBarSmallChange = 10
        Me.ucBasePress.ShowOnlyUnits = False
        Me.ucBasePress.SpecificGravity = 0.585!
        Me.ucBasePress.SuppressMsgs = True
        Me.ucBasePress.TextBackColor = System.Drawing.Color.White
        Me.ucBasePress.TextBoxBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ucBasePress.TextBoxWidth = 78
        Me.ucBasePress.TextForeColor = System.Drawing.Color.Black
        Me.ucBasePress.TurnsPerInch = 8.0!
        Me.ucBasePress.UnitsBackColor = System.Drawing.Color.PeachPuff
        Me.ucBasePress.UnitsForeColor = System.Drawing.Color.Black
        '
        'ucAtmPress
        '
        Me.ucAtmPress.ActualText = "14.70"
        Me.ucAtmPress.AtmPressure = 14.696!
        Me.ucAtmPress.AutoAdjustMinMax = False
        Me.ucAtmPress.BackColor = System.Drawing.Color.Transparent
        Me.ucAtmPress.BasePressurePSIA = 14.696!
        Me.ucAtmPress.BaseTemperatureR = 519.67!
        Me.ucAtmPress.BaseZ = 0.9971!
        Me.ucAtmPress.ControlFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucAtmPress.Density_g_cm3 = 1.0!
        Me.ucAtmPress.DisplayUnit = "psiA"
        Me.ucAtmPress.DisplayUnitType = UnitConversion.UnitTypeEnum.TypeAbsPressure
        Me.ucAtmPress.DisplayValue = 14.7!
        resources.ApplyResources(Me.ucAtmPress, "ucAtmPress")
        Me.ucAtmPress.FormatNumber = "######0.00"
        Me.ucAtmPress.HideRightSide = False
        Me.ucAtmPress.HideSlider = False
        Me.ucAtmPress.HideTooltipOnTextbox = False
        Me.ucAtmPress.LockedUnitBackColor = System.Drawing.Color.LightGray
        Me.ucAtmPress.LockText = False
        Me.ucAtmPress.LockUnits = False
        Me.ucAtmPress.Max = 99999.0!
        Me.ucAtmPress.Min = -99999.0!
        Me.ucAtmPress.MoleWeight = 16.94745!
        Me.ucAtmPress.Name = "ucAtmPress"
        Me.ucAtmPress.Redraw = True
        Me.ucAtmPress.ReturnUnit = "psiA"
        Me.ucAtmPress.ReturnValue = 14.7!
        Me.ucAtmPress.ScrollBarLargeChange = 100
        Me.ucAtmPress.ScrollBarMax = 10099
        Me.ucAtmPress.ScrollBarMin = 0
        Me.ucAtmPress.ScrollBarSmallChange = 10
        Me.ucAtmPress.ShowOnlyUnits = False
        Me.ucAtmPress.SpecificGravity = 0.585!
        Me.ucAtmPress.SuppressMsgs = True
        Me.ucAtmPress.TextBackColor = System.Drawing.Color.White
        Me.ucAtmPress.TextBoxBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ucAtmPress.TextBoxWidth = 78
        Me.ucAtmPress.TextForeColor = System.Drawing.Color.Black
        Me.ucAtmPress.TurnsPerInch = 8.0!
        Me.ucAtmPress.UnitsBackColor = System.Drawing.Color.PeachPuff
        Me.ucAtmPress.UnitsForeColor = System.Drawing.Color.Black
        '
        'cmdContinue
        '
        Me.cmdContinue.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.cmdContinue, "cmdContinue")
        Me.cmdContinue.Name = "cmdContinue"
        Me.cmdContinue.UseVisualStyleBackColor = False
        '
        'Grid1
        '
        Me.Grid1.AllowDrop = True
        Me.Grid1.AllowUserToAddRows = False
        Me.Grid1.AllowUserToDeleteRows = False
        Me.Grid1.AllowUserToResizeRows = False
        resources.ApplyResources(Me.Grid1, "Grid1")
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Grid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Grid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grid1.DefaultCellStyle = DataGridViewCellStyle2
        Me.Grid1.EnableHeadersVisualStyles = False
        Me.Grid1.Name = "Grid1"
        Me.Grid1.RowHeadersVisible = False
        Me.Grid1.RowTemplate.Height = 21
        '
        'Column1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.PeachPuff
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Column3, "Column3")
        Me.Column3.Name = "Column3"
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.Text = "…"
        Me.Column3.UseColumnTextForButtonValue = True
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Column4, "Column4")
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ucBaseTemp)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.ucAtmPress)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ucBasePress)
        Me.GroupBox1.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'DefineUnitsForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdContinue)
        Me.Controls.Add(Me.Grid1)
        Me.MinimizeBox = False
        Me.Name = "frmDefineUnits"
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ucBaseTemp As UnitConversion.UnitConvert
    Friend WithEvents ucBasePress As UnitConversion.UnitConvert
    Friend WithEvents ucAtmPress As UnitConversion.UnitConvert
    Friend WithEvents cmdContinue As System.Windows.Forms.Button
    Friend WithEvents Grid1 As System.Windows.Forms.DataGridView
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label3 As App.LanguageSelection.AutoRefreshLabel
    Friend WithEvents Label4 As App.LanguageSelection.AutoRefreshLabel
    Friend WithEvents Label5 As App.LanguageSelection.AutoRefreshLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
