<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetUnitsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetUnitsForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ucPressureUnits = New UnitConversion.UnitConvert()
        Me.ucTemperatureUnits = New UnitConversion.UnitConvert()
        Me.ucLoadUnits = New UnitConversion.UnitConvert()
        Me.ucFlowUnits = New UnitConversion.UnitConvert()
        Me.ucFuelRateUnits = New UnitConversion.UnitConvert()
        Me.cmdProceed = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.ucAbsPressUnits = New UnitConversion.UnitConvert()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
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
        'ucPressureUnits
        '
        Me.ucPressureUnits.ActualText = "0.0"
        Me.ucPressureUnits.AtmPressure = 14.696!
        Me.ucPressureUnits.BackColor = System.Drawing.Color.Transparent
        Me.ucPressureUnits.BasePressurePSIA = 14.696!
        Me.ucPressureUnits.BaseTemperatureR = 519.67!
        Me.ucPressureUnits.BaseZ = 0.9971!
        Me.ucPressureUnits.ControlFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucPressureUnits.Density_g_cm3 = 1.0!
        Me.ucPressureUnits.DisplayUnit = "psiG"
        Me.ucPressureUnits.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePressure
        Me.ucPressureUnits.DisplayValue = 0!
        resources.ApplyResources(Me.ucPressureUnits, "ucPressureUnits")
        Me.ucPressureUnits.FormatNumber = "######0.0"
        Me.ucPressureUnits.HideRightSide = False
        Me.ucPressureUnits.HideSlider = False
        Me.ucPressureUnits.HideTooltipOnTextbox = False
        Me.ucPressureUnits.LockedUnitBackColor = System.Drawing.Color.Red
        Me.ucPressureUnits.LockText = False
        Me.ucPressureUnits.LockUnits = False
        Me.ucPressureUnits.Max = 99999.0!
        Me.ucPressureUnits.Min = -99999.0!
        Me.ucPressureUnits.MoleWeight = 16.94745!
        Me.ucPressureUnits.Name = "ucPressureUnits"
        Me.ucPressureUnits.Redraw = True
        Me.ucPressureUnits.ReturnUnit = "psiG"
        Me.ucPressureUnits.ReturnValue = 0!
        Me.ucPressureUnits.ScrollBarLargeChange = 100
        Me.ucPressureUnits.ScrollBarMax = 10099
        Me.ucPressureUnits.ScrollBarMin = 0
        Me.ucPressureUnits.ScrollBarSmallChange = 10
        Me.ucPressureUnits.ShowOnlyUnits = True
        Me.ucPressureUnits.SpecificGravity = 0.585!
        Me.ucPressureUnits.SuppressMsgs = True
        Me.ucPressureUnits.TextBackColor = System.Drawing.Color.White
        Me.ucPressureUnits.TextBoxBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ucPressureUnits.TextBoxWidth = 0
        Me.ucPressureUnits.TextForeColor = System.Drawing.Color.Black
        Me.ucPressureUnits.TurnsPerInch = 8.0!
        Me.ucPressureUnits.UnitsBackColor = System.Drawing.Color.PeachPuff
        Me.ucPressureUnits.UnitsForeColor = System.Drawing.Color.Black
        '
        'ucTemperatureUnits
        '
        Me.ucTemperatureUnits.ActualText = "0.0"
        Me.ucTemperatureUnits.AtmPressure = 14.696!
        Me.ucTemperatureUnits.BackColor = System.Drawing.Color.Transparent
        Me.ucTemperatureUnits.BasePressurePSIA = 14.696!
        Me.ucTemperatureUnits.BaseTemperatureR = 519.67!
        Me.ucTemperatureUnits.BaseZ = 0.9971!
        Me.ucTemperatureUnits.ControlFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucTemperatureUnits.Density_g_cm3 = 1.0!
        Me.ucTemperatureUnits.DisplayUnit = "° F"
        Me.ucTemperatureUnits.DisplayUnitType = UnitConversion.UnitTypeEnum.TypeTemperature
        Me.ucTemperatureUnits.DisplayValue = 0!
        resources.ApplyResources(Me.ucTemperatureUnits, "ucTemperatureUnits")
        Me.ucTemperatureUnits.FormatNumber = "######0.0"
        Me.ucTemperatureUnits.HideRightSide = False
        Me.ucTemperatureUnits.HideSlider = False
        Me.ucTemperatureUnits.HideTooltipOnTextbox = False
        Me.ucTemperatureUnits.LockedUnitBackColor = System.Drawing.Color.Red
        Me.ucTemperatureUnits.LockText = False
        Me.ucTemperatureUnits.LockUnits = False
        Me.ucTemperatureUnits.Max = 99999.0!
        Me.ucTemperatureUnits.Min = -99999.0!
        Me.ucTemperatureUnits.MoleWeight = 16.94745!
        Me.ucTemperatureUnits.Name = "ucTemperatureUnits"
        Me.ucTemperatureUnits.Redraw = True
        Me.ucTemperatureUnits.ReturnUnit = "° F"
        Me.ucTemperatureUnits.ReturnValue = 0!
        Me.ucTemperatureUnits.ScrollBarLargeChange = 100
        Me.ucTemperatureUnits.ScrollBarMax = 10099
        Me.ucTemperatureUnits.ScrollBarMin = 0
        Me.ucTemperatureUnits.ScrollBarSmallChange = 10
        Me.ucTemperatureUnits.ShowOnlyUnits = True
        Me.ucTemperatureUnits.SpecificGravity = 0.585!
        Me.ucTemperatureUnits.SuppressMsgs = True
        Me.ucTemperatureUnits.TextBackColor = System.Drawing.Color.White
        Me.ucTemperatureUnits.TextBoxBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ucTemperatureUnits.TextBoxWidth = 0
        Me.ucTemperatureUnits.TextForeColor = System.Drawing.Color.Black
        Me.ucTemperatureUnits.TurnsPerInch = 8.0!
        Me.ucTemperatureUnits.UnitsBackColor = System.Drawing.Color.PeachPuff
        Me.ucTemperatureUnits.UnitsForeColor = System.Drawing.Color.Black
        '
        'ucLoadUnits
        '
        Me.ucLoadUnits.ActualText = "0.0"
        Me.ucLoadUnits.AtmPressure = 14.696!
        Me.ucLoadUnits.BackColor = System.Drawing.Color.Transparent
        Me.ucLoadUnits.BasePressurePSIA = 14.696!
        Me.ucLoadUnits.BaseTemperatureR = 519.67!
        Me.ucLoadUnits.BaseZ = 0.9971!
        Me.ucLoadUnits.ControlFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucLoadUnits.Density_g_cm3 = 1.0!
        Me.ucLoadUnits.DisplayUnit = "HP"
        Me.ucLoadUnits.DisplayUnitType = UnitConversion.UnitTypeEnum.TypePower
        Me.ucLoadUnits.DisplayValue = 0!
        resources.ApplyResources(Me.ucLoadUnits, "ucLoadUnits")
        Me.ucLoadUnits.FormatNumber = "######0.0"
        Me.ucLoadUnits.HideRightSide = False
        Me.ucLoadUnits.HideSlider = False
        Me.ucLoadUnits.HideTooltipOnTextbox = False
        Me.ucLoadUnits.LockedUnitBackColor = System.Drawing.Color.Red
        Me.ucLoadUnits.LockText = False
        Me.ucLoadUnits.LockUnits = False
        Me.ucLoadUnits.Max = 99999.0!
        Me.ucLoadUnits.Min = -99999.0!
        Me.ucLoadUnits.MoleWeight = 16.94745!
        Me.ucLoadUnits.Name = "ucLoadUnits"
        Me.ucLoadUnits.Redraw = True
        Me.ucLoadUnits.ReturnUnit = "HP"
        Me.ucLoadUnits.ReturnValue = 0!
        Me.ucLoadUnits.ScrollBarLargeChange = 100
        Me.ucLoadUnits.ScrollBarMax = 10099
        Me.ucLoadUnits.ScrollBarMin = 0
        Me.ucLoadUnits.ScrollBarSmallChange = 10
        Me.ucLoadUnits.ShowOnlyUnits = True
        Me.ucLoadUnits.SpecificGravity = 0.585!
        Me.ucLoadUnits.SuppressMsgs = True
        Me.ucLoadUnits.TextBackColor = System.Drawing.Color.White
        Me.ucLoadUnits.TextBoxBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ucLoadUnits.TextBoxWidth = 0
        Me.ucLoadUnits.TextForeColor = System.Drawing.Color.Black
        Me.ucLoadUnits.TurnsPerInch = 8.0!
        Me.ucLoadUnits.UnitsBackColor = System.Drawing.Color.PeachPuff
        Me.ucLoadUnits.UnitsForeColor = System.Drawing.Color.Black
        '
        'ucFlowUnits
        '
        Me.ucFlowUnits.ActualText = "0.0"
        Me.ucFlowUnits.AtmPressure = 14.696!
        Me.ucFlowUnits.BackColor = System.Drawing.Color.Transparent
        Me.ucFlowUnits.BasePressurePSIA = 14.696!
        Me.ucFlowUnits.BaseTemperatureR = 519.67!
        Me.ucFlowUnits.BaseZ = 0.9971!
        Me.ucFlowUnits.ControlFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucFlowUnits.Density_g_cm3 = 1.0!
        Me.ucFlowUnits.DisplayUnit = "MMscfd"
        Me.ucFlowUnits.DisplayUnitType = UnitConversion.UnitTypeEnum.TypeFlowRate
        Me.ucFlowUnits.DisplayValue = 0!
        resources.ApplyResources(Me.ucFlowUnits, "ucFlowUnits")
        Me.ucFlowUnits.FormatNumber = "######0.0"
        Me.ucFlowUnits.HideRightSide = False
        Me.ucFlowUnits.HideSlider = False
        Me.ucFlowUnits.HideTooltipOnTextbox = False
        Me.ucFlowUnits.LockedUnitBackColor = System.Drawing.Color.Red
        Me.ucFlowUnits.LockText = False
        Me.ucFlowUnits.LockUnits = False
        Me.ucFlowUnits.Max = 99999.0!
        Me.ucFlowUnits.Min = -99999.0!
        Me.ucFlowUnits.MoleWeight = 16.94745!
        Me.ucFlowUnits.Name = "ucFlowUnits"
        Me.ucFlowUnits.Redraw = True
        Me.ucFlowUnits.ReturnUnit = "MMscfd"
        Me.ucFlowUnits.ReturnValue = 0!
        Me.ucFlowUnits.ScrollBarLargeChange = 100
        Me.ucFlowUnits.ScrollBarMax = 10099
        Me.ucFlowUnits.ScrollBarMin = 0
        Me.ucFlowUnits.ScrollBarSmallChange = 10
        Me.ucFlowUnits.ShowOnlyUnits = True
        Me.ucFlowUnits.SpecificGravity = 0.585!
        Me.ucFlowUnits.SuppressMsgs = True
        Me.ucFlowUnits.TextBackColor = System.Drawing.Color.White
        Me.ucFlowUnits.TextBoxBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ucFlowUnits.TextBoxWidth = 0
        Me.ucFlowUnits.TextForeColor = System.Drawing.Color.Black
        Me.ucFlowUnits.TurnsPerInch = 8.0!
        Me.ucFlowUnits.UnitsBackColor = System.Drawing.Color.PeachPuff
        Me.ucFlowUnits.UnitsForeColor = System.Drawing.Color.Black
        '
        'ucFuelRateUnits
        '
        Me.ucFuelRateUnits.ActualText = "0.0"
        Me.ucFuelRateUnits.AtmPressure = 14.696!
        Me.ucFuelRateUnits.BackColor = System.Drawing.Color.Transparent
        Me.ucFuelRateUnits.BasePressurePSIA = 14.696!
        Me.ucFuelRateUnits.BaseTemperatureR = 519.67!
        Me.ucFuelRateUnits.BaseZ = 0.9971!
        Me.ucFuelRateUnits.ControlFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucFuelRateUnits.Density_g_cm3 = 1.0!
        Me.ucFuelRateUnits.DisplayUnit = "scf/hr"
        Me.ucFuelRateUnits.DisplayUnitType = UnitConversion.UnitTypeEnum.TypeFuelRate
        Me.ucFuelRateUnits.DisplayValue = 0!
        resources.ApplyResources(Me.ucFuelRateUnits, "ucFuelRateUnits")
        Me.ucFuelRateUnits.FormatNumber = "######0.0"
        Me.ucFuelRateUnits.HideRightSide = False
        Me.ucFuelRateUnits.HideSlider = False
        Me.ucFuelRateUnits.HideTooltipOnTextbox = False
        Me.ucFuelRateUnits.LockedUnitBackColor = System.Drawing.Color.Red
        Me.ucFuelRateUnits.LockText = False
        Me.ucFuelRateUnits.LockUnits = False
        Me.ucFuelRateUnits.Max = 99999.0!
        Me.ucFuelRateUnits.Min = -99999.0!
        Me.ucFuelRateUnits.MoleWeight = 16.94745!
        Me.ucFuelRateUnits.Name = "ucFuelRateUnits"
        Me.ucFuelRateUnits.Redraw = True
        Me.ucFuelRateUnits.ReturnUnit = "scf/hr"
        Me.ucFuelRateUnits.ReturnValue = 0!
        Me.ucFuelRateUnits.ScrollBarLargeChange = 100
        Me.ucFuelRateUnits.ScrollBarMax = 10099
        Me.ucFuelRateUnits.ScrollBarMin = 0
        Me.ucFuelRateUnits.ScrollBarSmallChange = 10
        Me.ucFuelRateUnits.ShowOnlyUnits = True
        Me.ucFuelRateUnits.SpecificGravity = 0.585!
        Me.ucFuelRateUnits.SuppressMsgs = True
        Me.ucFuelRateUnits.TextBackColor = System.Drawing.Color.White
        Me.ucFuelRateUnits.TextBoxBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ucFuelRateUnits.TextBoxWidth = 0
        Me.ucFuelRateUnits.TextForeColor = System.Drawing.Color.Black
        Me.ucFuelRateUnits.TurnsPerInch = 8.0!
        Me.ucFuelRateUnits.UnitsBackColor = System.Drawing.Color.PeachPuff
        Me.ucFuelRateUnits.UnitsForeColor = System.Drawing.Color.Black
        '
        'cmdProceed
        '
        Me.cmdProceed.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.cmdProceed, "cmdProceed")
        Me.cmdProceed.Name = "cmdProceed"
        Me.cmdProceed.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'ucAbsPressUnits
        '
        Me.ucAbsPressUnits.ActualText = "0.0"
        Me.ucAbsPressUnits.AtmPressure = 14.696!
        Me.ucAbsPressUnits.BackColor = System.Drawing.Color.Transparent
        Me.ucAbsPressUnits.BasePressurePSIA = 14.696!
        Me.ucAbsPressUnits.BaseTemperatureR = 519.67!
        Me.ucAbsPressUnits.BaseZ = 0.9971!
        Me.ucAbsPressUnits.ControlFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucAbsPressUnits.Density_g_cm3 = 1.0!
        Me.ucAbsPressUnits.DisplayUnit = "psiA"
        Me.ucAbsPressUnits.DisplayUnitType = UnitConversion.UnitTypeEnum.TypeAbsPressure
        Me.ucAbsPressUnits.DisplayValue = 0!
        resources.ApplyResources(Me.ucAbsPressUnits, "ucAbsPressUnits")
        Me.ucAbsPressUnits.FormatNumber = "######0.0"
        Me.ucAbsPressUnits.HideRightSide = False
        Me.ucAbsPressUnits.HideSlider = False
        Me.ucAbsPressUnits.HideTooltipOnTextbox = False
        Me.ucAbsPressUnits.LockedUnitBackColor = System.Drawing.Color.Red
        Me.ucAbsPressUnits.LockText = False
        Me.ucAbsPressUnits.LockUnits = False
        Me.ucAbsPressUnits.Max = 99999.0!
        Me.ucAbsPressUnits.Min = -99999.0!
        Me.ucAbsPressUnits.MoleWeight = 16.94745!
        Me.ucAbsPressUnits.Name = "ucAbsPressUnits"
        Me.ucAbsPressUnits.Redraw = True
        Me.ucAbsPressUnits.ReturnUnit = "psiA"
        Me.ucAbsPressUnits.ReturnValue = 0!
        Me.ucAbsPressUnits.ScrollBarLargeChange = 100
        Me.ucAbsPressUnits.ScrollBarMax = 10099
        Me.ucAbsPressUnits.ScrollBarMin = 0
        Me.ucAbsPressUnits.ScrollBarSmallChange = 10
        Me.ucAbsPressUnits.ShowOnlyUnits = True
        Me.ucAbsPressUnits.SpecificGravity = 0.585!
        Me.ucAbsPressUnits.SuppressMsgs = True
        Me.ucAbsPressUnits.TextBackColor = System.Drawing.Color.White
        Me.ucAbsPressUnits.TextBoxBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ucAbsPressUnits.TextBoxWidth = 0
        Me.ucAbsPressUnits.TextForeColor = System.Drawing.Color.Black
        Me.ucAbsPressUnits.TurnsPerInch = 8.0!
        Me.ucAbsPressUnits.UnitsBackColor = System.Drawing.Color.PeachPuff
        Me.ucAbsPressUnits.UnitsForeColor = System.Drawing.Color.Black
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'frmSetUnits
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.ucAbsPressUnits)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdProceed)
        Me.Controls.Add(Me.ucFuelRateUnits)
        Me.Controls.Add(Me.ucFlowUnits)
        Me.Controls.Add(Me.ucLoadUnits)
        Me.Controls.Add(Me.ucTemperatureUnits)
        Me.Controls.Add(Me.ucPressureUnits)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetUnits"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ucPressureUnits As UnitConversion.UnitConvert
    Friend WithEvents ucTemperatureUnits As UnitConversion.UnitConvert
    Friend WithEvents ucLoadUnits As UnitConversion.UnitConvert
    Friend WithEvents ucFlowUnits As UnitConversion.UnitConvert
    Friend WithEvents ucFuelRateUnits As UnitConversion.UnitConvert
    Friend WithEvents cmdProceed As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents ucAbsPressUnits As UnitConversion.UnitConvert
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
