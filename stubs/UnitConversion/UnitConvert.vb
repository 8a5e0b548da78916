' Stand-in for the outside UnitConversion library (UserControl UnitConvert and enum UnitTypeEnum),
' which cannot be had. It offers only the members the program's forms call; the conversions are
' handed to the UnitsNet package.

Namespace UnitConversion

    Public Enum UnitTypeEnum
        TypePressure
        TypeAbsPressure
        TypeTemperature
        TypePower
        TypeFlowRate
        TypeFuelRate
    End Enum

    Public Class UnitConvert
        Inherits UserControl

        Public Event UnitsChanged(ByVal sender As Object)
        Public Event EnterKeyPressed(ByVal sender As Object)

        Private Class UnitInfo
            Public Type As UnitTypeEnum
            Public Unit As [Enum]
            ' Value in Unit = value in this unit * Scale.
            Public Scale As Double
            ' Gauge pressure: absolute minus AtmPressure.
            Public Gauge As Boolean
            Public Sub New(ByVal type As UnitTypeEnum, ByVal unit As [Enum], Optional ByVal scale As Double = 1, Optional ByVal gauge As Boolean = False)
                Me.Type = type : Me.Unit = unit : Me.Scale = scale : Me.Gauge = gauge
            End Sub
        End Class

        Private Shared ReadOnly Units As New Dictionary(Of String, UnitInfo) From {
            {"psiG", New UnitInfo(UnitTypeEnum.TypePressure, PressureUnit.PoundForcePerSquareInch, 1, True)},
            {"kPaG", New UnitInfo(UnitTypeEnum.TypePressure, PressureUnit.Kilopascal, 1, True)},
            {"barG", New UnitInfo(UnitTypeEnum.TypePressure, PressureUnit.Bar, 1, True)},
            {"psiA", New UnitInfo(UnitTypeEnum.TypeAbsPressure, PressureUnit.PoundForcePerSquareInch)},
            {"kPaA", New UnitInfo(UnitTypeEnum.TypeAbsPressure, PressureUnit.Kilopascal)},
            {"barA", New UnitInfo(UnitTypeEnum.TypeAbsPressure, PressureUnit.Bar)},
            {"° F", New UnitInfo(UnitTypeEnum.TypeTemperature, TemperatureUnit.DegreeFahrenheit)},
            {"° C", New UnitInfo(UnitTypeEnum.TypeTemperature, TemperatureUnit.DegreeCelsius)},
            {"HP", New UnitInfo(UnitTypeEnum.TypePower, PowerUnit.MechanicalHorsepower)},
            {"kW", New UnitInfo(UnitTypeEnum.TypePower, PowerUnit.Kilowatt)},
            {"MMscfd", New UnitInfo(UnitTypeEnum.TypeFlowRate, StandardVolumeFlowUnit.StandardCubicFootPerHour, 1000000.0 / 24)},
            {"E3m3/d", New UnitInfo(UnitTypeEnum.TypeFlowRate, StandardVolumeFlowUnit.StandardCubicMeterPerDay, 1000)},
            {"scf/hr", New UnitInfo(UnitTypeEnum.TypeFuelRate, StandardVolumeFlowUnit.StandardCubicFootPerHour)},
            {"m3/hr", New UnitInfo(UnitTypeEnum.TypeFuelRate, StandardVolumeFlowUnit.StandardCubicMeterPerHour)}}

        Private WithEvents txtValue As New TextBox
        Private WithEvents cboUnits As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Private m_Type As UnitTypeEnum
        Private m_DisplayUnit As String = ""
        Private m_ReturnUnit As String = ""
        Private m_ReturnValue As Single
        Private m_AtmPressure As Single = 14.696
        Private m_Format As String = "0.00"
        Private m_ShowOnlyUnits, m_HideRightSide, m_Busy As Boolean
        Private m_TextBoxWidth As Integer

        Public Sub New()
            Controls.Add(txtValue)
            Controls.Add(cboUnits)
            Size = New Size(150, 21)
            DisplayUnitType = UnitTypeEnum.TypePressure
        End Sub

        ''' <summary>
        ''' Converts between two of the units offered; gauge and absolute pressure differ by
        ''' AtmPressure (psi). An empty or unknown unit leaves the value as it is.
        ''' </summary>
        Public Function Convert(ByVal value As Double, ByVal type As UnitTypeEnum, ByVal fromUnit As String, ByVal toUnit As String) As Double
            If fromUnit = toUnit OrElse fromUnit Is Nothing OrElse toUnit Is Nothing OrElse Not Units.ContainsKey(fromUnit) OrElse Not Units.ContainsKey(toUnit) Then Return value
            Dim a As UnitInfo = Units(fromUnit), b As UnitInfo = Units(toUnit)
            Dim result As Double = UnitConverter.Convert(value * a.Scale, a.Unit, b.Unit)
            If a.Gauge Then result += UnitConverter.Convert(m_AtmPressure, PressureUnit.PoundForcePerSquareInch, b.Unit)
            If b.Gauge Then result -= UnitConverter.Convert(m_AtmPressure, PressureUnit.PoundForcePerSquareInch, b.Unit)
            Return result / b.Scale
        End Function

        Public Property DisplayUnitType As UnitTypeEnum
            Get
                Return m_Type
            End Get
            Set(ByVal value As UnitTypeEnum)
                m_Type = value
                m_Busy = True
                cboUnits.Items.Clear()
                For Each pair In Units
                    If pair.Value.Type = value Then cboUnits.Items.Add(pair.Key)
                Next
                m_Busy = False
                DisplayUnit = m_DisplayUnit
            End Set
        End Property

        ''' <summary>
        ''' Setting it shows the same quantity in the new unit; only a change made by the user in
        ''' the list raises UnitsChanged.
        ''' </summary>
        Public Property DisplayUnit As String
            Get
                Return m_DisplayUnit
            End Get
            Set(ByVal value As String)
                m_DisplayUnit = value
                m_Busy = True
                If value <> "" AndAlso Not cboUnits.Items.Contains(value) Then cboUnits.Items.Add(value)
                cboUnits.SelectedItem = value
                m_Busy = False
                ShowValue()
            End Set
        End Property

        Public Property ReturnUnit As String
            Get
                Return m_ReturnUnit
            End Get
            Set(ByVal value As String)
                m_ReturnUnit = value
                ShowValue()
            End Set
        End Property

        ''' <summary>The value in ReturnUnit.</summary>
        Public Property ReturnValue As Single
            Get
                Return m_ReturnValue
            End Get
            Set(ByVal value As Single)
                m_ReturnValue = value
                ShowValue()
            End Set
        End Property

        ''' <summary>The same value in DisplayUnit.</summary>
        Public Property DisplayValue As Single
            Get
                Return CSng(Convert(m_ReturnValue, m_Type, m_ReturnUnit, m_DisplayUnit))
            End Get
            Set(ByVal value As Single)
                ReturnValue = CSng(Convert(value, m_Type, m_DisplayUnit, m_ReturnUnit))
            End Set
        End Property

        Public Property AtmPressure As Single
            Get
                Return m_AtmPressure
            End Get
            Set(ByVal value As Single)
                m_AtmPressure = value
                ShowValue()
            End Set
        End Property

        Public Property ActualText As String
            Get
                Return txtValue.Text
            End Get
            Set(ByVal value As String)
                txtValue.Text = value
            End Set
        End Property

        Public Property FormatNumber As String
            Get
                Return m_Format
            End Get
            Set(ByVal value As String)
                m_Format = value
                ShowValue()
            End Set
        End Property

        Public Property ShowOnlyUnits As Boolean
            Get
                Return m_ShowOnlyUnits
            End Get
            Set(ByVal value As Boolean)
                m_ShowOnlyUnits = value
                PerformLayout()
            End Set
        End Property

        ''' <summary>Hides the unit list, leaving only the value.</summary>
        Public Property HideRightSide As Boolean
            Get
                Return m_HideRightSide
            End Get
            Set(ByVal value As Boolean)
                m_HideRightSide = value
                PerformLayout()
            End Set
        End Property

        ''' <summary>0 lets the value box take half the width, or all of it with the list hidden.</summary>
        Public Property TextBoxWidth As Integer
            Get
                Return m_TextBoxWidth
            End Get
            Set(ByVal value As Integer)
                m_TextBoxWidth = value
                PerformLayout()
            End Set
        End Property

        Public Property ControlFont As Font
            Get
                Return Font
            End Get
            Set(ByVal value As Font)
                Font = value
            End Set
        End Property

        Public Property TextBackColor As Color
            Get
                Return txtValue.BackColor
            End Get
            Set(ByVal value As Color)
                txtValue.BackColor = value
            End Set
        End Property

        Public Property TextForeColor As Color
            Get
                Return txtValue.ForeColor
            End Get
            Set(ByVal value As Color)
                txtValue.ForeColor = value
            End Set
        End Property

        Public Property UnitsBackColor As Color
            Get
                Return cboUnits.BackColor
            End Get
            Set(ByVal value As Color)
                cboUnits.BackColor = value
            End Set
        End Property

        Public Property UnitsForeColor As Color
            Get
                Return cboUnits.ForeColor
            End Get
            Set(ByVal value As Color)
                cboUnits.ForeColor = value
            End Set
        End Property

        Public Property TextBoxBorderStyle As BorderStyle
            Get
                Return txtValue.BorderStyle
            End Get
            Set(ByVal value As BorderStyle)
                txtValue.BorderStyle = value
            End Set
        End Property

        ' Set by the designers; the stand-in keeps them without using them.
        Public Property Min As Single
        Public Property Max As Single
        Public Property AutoAdjustMinMax As Boolean
        Public Property BasePressurePSIA As Single
        Public Property BaseTemperatureR As Single
        Public Property BaseZ As Single
        Public Property Density_g_cm3 As Single
        Public Property MoleWeight As Single
        Public Property SpecificGravity As Single
        Public Property HideSlider As Boolean
        Public Property HideTooltipOnTextbox As Boolean
        Public Property LockedUnitBackColor As Color
        Public Property LockText As Boolean
        Public Property LockUnits As Boolean
        Public Property Redraw As Boolean
        Public Property ScrollBarLargeChange As Integer
        Public Property ScrollBarMax As Integer
        Public Property ScrollBarMin As Integer
        Public Property ScrollBarSmallChange As Integer
        Public Property SuppressMsgs As Boolean
        Public Property TurnsPerInch As Single

        Private Sub ShowValue()
            m_Busy = True
            txtValue.Text = DisplayValue.ToString(m_Format)
            m_Busy = False
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim w As Integer = If(m_ShowOnlyUnits, 0, If(m_TextBoxWidth > 0, m_TextBoxWidth, If(m_HideRightSide, Width, Width \ 2)))
            txtValue.Visible = w > 0
            cboUnits.Visible = Not m_HideRightSide
            txtValue.SetBounds(0, 0, w, Height)
            cboUnits.SetBounds(w, 0, Width - w, Height)
        End Sub

        Private Sub txtValue_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtValue.TextChanged
            Dim value As Single
            If Not m_Busy AndAlso Single.TryParse(txtValue.Text, value) Then m_ReturnValue = CSng(Convert(value, m_Type, m_DisplayUnit, m_ReturnUnit))
        End Sub

        Private Sub txtValue_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtValue.KeyDown
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                RaiseEvent EnterKeyPressed(Me)
            End If
        End Sub

        Private Sub cboUnits_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboUnits.SelectedIndexChanged
            If m_Busy Then Exit Sub
            m_DisplayUnit = CStr(cboUnits.SelectedItem)
            ShowValue()
            RaiseEvent UnitsChanged(Me)
        End Sub
    End Class
End Namespace
