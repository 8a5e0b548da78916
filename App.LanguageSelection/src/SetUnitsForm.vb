''' <summary>
''' Lets the user pick six display units: load copies the current units from the shared
''' ScreenHelpers.Layout into the unit controls, Proceed writes the choices back and has MainForm
''' refresh, and Cancel closes without writing anything. The two copies must stay in step, field for
''' field, with each other.
''' </summary>
Public Class SetUnitsForm
    Private Sub SetUnitsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Load current units selected by the user
        ucPressureUnits.DisplayUnit = ScreenHelpers.Layout.m_PressureUOMs
        ucTemperatureUnits.DisplayUnit = ScreenHelpers.Layout.m_TemperatureUOMs
        ucFuelRateUnits.DisplayUnit = ScreenHelpers.Layout.m_FuelRateUOMs
        ucFlowUnits.DisplayUnit = ScreenHelpers.Layout.m_FlowRateUOMs
        ucLoadUnits.DisplayUnit = ScreenHelpers.Layout.m_LoadUOM
        ucAbsPressUnits.DisplayUnit = ScreenHelpers.Layout.m_AbsPressureUOMs
    End Sub

    Private Sub cmdProceed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdProceed.Click
        ' Saving comes first so that SetUnitValues reads the new units.
        Call SaveUnits()

        ' The flag is set just before the test, so every Proceed refreshes the main form and then
        ' clears the flag.
        ScreenHelpers.IsDirty = True
        If ScreenHelpers.IsDirty Then
            Call My.Forms.MainForm.SetUnitValues() 'update selected units 
            ScreenHelpers.IsDirty = False
        End If

        Me.Close()
    End Sub
    Private Sub SaveUnits()

        ScreenHelpers.Layout.m_PressureUOMs = ucPressureUnits.DisplayUnit
        ScreenHelpers.Layout.m_TemperatureUOMs = ucTemperatureUnits.DisplayUnit
        ScreenHelpers.Layout.m_FuelRateUOMs = ucFuelRateUnits.DisplayUnit
        ScreenHelpers.Layout.m_FlowRateUOMs = ucFlowUnits.DisplayUnit
        ScreenHelpers.Layout.m_LoadUOM = ucLoadUnits.DisplayUnit
        ScreenHelpers.Layout.m_AbsPressureUOMs = ucAbsPressUnits.DisplayUnit

    End Sub

    ''' <summary>
    ''' Edits are discarded because Layout is written only in SaveUnits.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()

    End Sub
End Class
