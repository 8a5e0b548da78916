Option Strict On
Option Explicit On


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FlowAdjustForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FlowAdjustForm))
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.cmdProceed = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.ucDesiredFlow = New UnitConversion.UnitConvert()
        Me.ucMinPsRange = New UnitConversion.UnitConvert()
        Me.ucMaxPsRange = New UnitConversion.UnitConvert()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New AutoRefreshLabel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New AutoRefreshLabel()
        Me.Label1 = New AutoRefreshLabel()
        Me.Label2 = New AutoRefreshLabel()
        Me.Label3 = New AutoRefreshLabel()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.FormattingEnabled = true
        Me.ComboBox1.Items.AddRange(New Object() {resources.GetString("ComboBox1.Items"), resources.GetString("ComboBox1.Items1"), resources.GetString("ComboBox1.Items2"), resources.GetString("ComboBox1.Items3"), resources.GetString("ComboBox1.Items4")})
        Me.ComboBox1.Name = "ComboBox1"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboBox2, "ComboBox2")
        Me.ComboBox2.FormattingEnabled = true
        Me.ComboBox2.Items.AddRange(New Object() {resources.GetString("ComboBox2.Items"), resources.GetString("ComboBox2.Items1"), resources.GetString("ComboBox2.Items2"), resources.GetString("ComboBox2.Items3"), resources.GetString("ComboBox2.Items4")})
        Me.ComboBox2.Name = "ComboBox2"
        '
        'cmdProceed
        '
        Me.cmdProceed.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.cmdProceed, "cmdProceed")
        Me.cmdProceed.Name = "cmdProceed"
        Me.cmdProceed.UseVisualStyleBackColor = false
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = false
        '
        'ucDesiredFlow
        '
        Me.ucDesiredFlow.ActualText = "0.00"
        Me.ucDesiredFlow.AtmPressure = 14.696!
        Me.ucDesiredFlow.AutoAdjustMinMax = false
        Me.ucDesiredFlow.BackColor = System.Drawing.Color.Transparent
        Me.ucDesiredFlow.BasePressurePSIA = 14.696!
        Me.ucDesiredFlow.BaseTemperatureR = 519.67!
        Me.ucDesiredFlow.BaseZ = 0.9971!
        Me.ucDesiredFlow.ControlFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucDesiredFlow.Density_g_cm3 = 1!
        Me.ucDesiredFlow.DisplayUnit = "MMscfd"
        Me.ucDesiredFlow.DisplayUnitType = UnitConversion.UnitTypeEnum.TypeFlowRate
        Me.ucDesiredFlow.DisplayValue = 0!
        resources.ApplyResources(Me.ucDesiredFlow, "ucDesiredFlow")
        Me.ucDesiredFlow.FormatNumber = "######0.00"
        Me.ucDesiredFlow.HideRightSide = false
        Me.ucDesiredFlow.HideSlider = false
        Me.ucDesiredFlow.HideTooltipOnTextbox = false
        Me.ucDesiredFlow.LockedUnitBackColor = System.Drawing.Color.Red
        Me.ucDesiredFlow.LockText = false
        Me.ucDesiredFlow.LockUnits = false
        Me.ucDesiredFlow.Max = 5000!
        Me.ucDesiredFlow.Min = 0!
        Me.ucDesiredFlow.MoleWeight = 16.94745!
        Me.ucDesiredFlow.Name = "ucDesiredFlow"
        Me.ucDesiredFlow.Redraw = true
        Me.ucDesiredFlow.ReturnUnit = "MMscfd"
        Me.ucDesiredFlow.ReturnValue = 0!
        Me.ucDesiredFlow.ScrollBarLargeChange = 100
        Me.ucDesiredFlow.ScrollBarMax = 10099
        Me.ucDesiredFlow.ScrollBarMin = 0
        Me.ucDesiredFlow.ScrollBarSmallChange = 10
        Me.ucDesiredFlow.ShowOnlyUnits = false
        Me.ucDesiredFlow.SpecificGravity = 0.585!
        Me.ucDesiredFlow.SuppressMsgs = true
        Me.ucDesiredFlow.TextBackColor = System.Drawing.Color.White
        Me.ucDesiredFlow.TextBoxBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ucDesiredFlow.TextBoxWidth = 65
        Me.ucDesiredFlow.TextForeColor = System.Drawing.Color.Black
        Me.ucDesiredFlow.TurnsPerInch = 8!
        Me.ucDesiredFlow.UnitsBackColor = System.Drawing.Color.PeachPuff
        Me.ucDesiredFlow.UnitsForeColor = System.Drawing.Color.Black
        '
        'ucMinPsRange
        '
        Me.ucMinPsRange.ActualText = "0.00"
        Me.ucMinPsRange.AtmPressure = 14.696!
        Me.ucMinPsRange.AutoAdjustMinMax = false
        Me.ucMinPsRange.BackColor = System.Drawing.Color.Transparent
        Me.ucMinPsRange.BasePressurePSIA = 14.696!
        Me.ucMinPsRange.BaseTemperatureR = 519.67!
        Me.ucMinPsRange.BaseZ = 0.9971!
        Me.ucMinPsRange.ControlFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucMinPsRange.Density_g_cm3 = 1!
        Me.ucMinPsRange.DisplayUnit = "psiG"
        Me.ucMinPsRange.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePressure
        Me.ucMinPsRange.DisplayValue = 0!
        resources.ApplyResources(Me.ucMinPsRange, "ucMinPsRange")
        Me.ucMinPsRange.FormatNumber = "######0.00"
        Me.ucMinPsRange.HideRightSide = true
        Me.ucMinPsRange.HideSlider = false
        Me.ucMinPsRange.HideTooltipOnTextbox = false
        Me.ucMinPsRange.LockedUnitBackColor = System.Drawing.Color.Red
        Me.ucMinPsRange.LockText = false
        Me.ucMinPsRange.LockUnits = false
        Me.ucMinPsRange.Max = 5000!
        Me.ucMinPsRange.Min = 0!
        Me.ucMinPsRange.MoleWeight = 16.94745!
        Me.ucMinPsRange.Name = "ucMinPsRange"
        Me.ucMinPsRange.Redraw = true
        Me.ucMinPsRange.ReturnUnit = "psiG"
        Me.ucMinPsRange.ReturnValue = 0!
        Me.ucMinPsRange.ScrollBarLargeChange = 100
        Me.ucMinPsRange.ScrollBarMax = 10099
        Me.ucMinPsRange.ScrollBarMin = 0
        Me.ucMinPsRange.ScrollBarSmallChange = 10
        Me.ucMinPsRange.ShowOnlyUnits = false
        Me.ucMinPsRange.SpecificGravity = 0.585!
        Me.ucMinPsRange.SuppressMsgs = true
        Me.ucMinPsRange.TextBackColor = System.Drawing.Color.White
        Me.ucMinPsRange.TextBoxBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ucMinPsRange.TextBoxWidth = 0
        Me.ucMinPsRange.TextForeColor = System.Drawing.Color.Black
        Me.ucMinPsRange.TurnsPerInch = 8!
        Me.ucMinPsRange.UnitsBackColor = System.Drawing.Color.PeachPuff
        Me.ucMinPsRange.UnitsForeColor = System.Drawing.Color.Black
        '
        'ucMaxPsRange
        '
        Me.ucMaxPsRange.ActualText = "0.00"
        Me.ucMaxPsRange.AtmPressure = 14.696!
        Me.ucMaxPsRange.AutoAdjustMinMax = false
        Me.ucMaxPsRange.BackColor = System.Drawing.Color.Transparent
        Me.ucMaxPsRange.BasePressurePSIA = 14.696!
        Me.ucMaxPsRange.BaseTemperatureR = 519.67!
        Me.ucMaxPsRange.BaseZ = 0.9971!
        Me.ucMaxPsRange.ControlFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ucMaxPsRange.Density_g_cm3 = 1!
        Me.ucMaxPsRange.DisplayUnit = "psiG"
        Me.ucMaxPsRange.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePressure
        Me.ucMaxPsRange.DisplayValue = 0!
        resources.ApplyResources(Me.ucMaxPsRange, "ucMaxPsRange")
        Me.ucMaxPsRange.FormatNumber = "######0.00"
        Me.ucMaxPsRange.HideRightSide = false
        Me.ucMaxPsRange.HideSlider = false
        Me.ucMaxPsRange.HideTooltipOnTextbox = false
        Me.ucMaxPsRange.LockedUnitBackColor = System.Drawing.Color.Red
        Me.ucMaxPsRange.LockText = false
        Me.ucMaxPsRange.LockUnits = false
        Me.ucMaxPsRange.Max = 5000!
        Me.ucMaxPsRange.Min = 0!
        Me.ucMaxPsRange.MoleWeight = 16.94745!
        Me.ucMaxPsRange.Name = "ucMaxPsRange"
        Me.ucMaxPsRange.Redraw = true
        Me.ucMaxPsRange.ReturnUnit = "psiG"
        Me.ucMaxPsRange.ReturnValue = 0!
        Me.ucMaxPsRange.ScrollBarLargeChange = 100
        Me.ucMaxPsRange.ScrollBarMax = 10099
        Me.ucMaxPsRange.ScrollBarMin = 0
        Me.ucMaxPsRange.ScrollBarSmallChange = 10
        Me.ucMaxPsRange.ShowOnlyUnits = false
        Me.ucMaxPsRange.SpecificGravity = 0.585!
        Me.ucMaxPsRange.SuppressMsgs = true
        Me.ucMaxPsRange.TextBackColor = System.Drawing.Color.White
        Me.ucMaxPsRange.TextBoxBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ucMaxPsRange.TextBoxWidth = 65
        Me.ucMaxPsRange.TextForeColor = System.Drawing.Color.Black
        Me.ucMaxPsRange.TurnsPerInch = 8!
        Me.ucMaxPsRange.UnitsBackColor = System.Drawing.Color.PeachPuff
        Me.ucMaxPsRange.UnitsForeColor = System.Drawing.Color.Black
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ucMaxPsRange)
        Me.GroupBox1.Controls.Add(Me.ucMinPsRange)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = false
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = true
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'frmAdjPsForFlow
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ControlBox = false
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ucDesiredFlow)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdProceed)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmAdjPsForFlow"
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdProceed As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents ucDesiredFlow As UnitConversion.UnitConvert
    Friend WithEvents ucMinPsRange As UnitConversion.UnitConvert
    Friend WithEvents ucMaxPsRange As UnitConversion.UnitConvert
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As AutoRefreshLabel
    Friend WithEvents Label4 As AutoRefreshLabel
    Friend WithEvents Label1 As AutoRefreshLabel
    Friend WithEvents Label2 As AutoRefreshLabel
    Friend WithEvents Label3 As AutoRefreshLabel
End Class
