' Finds the inlet pressure on the main form that makes a chosen outlet's calculated flow match a
' desired flow. Proceed first bisects the user's pressure range: it writes each midpoint into the
' selected inlet control on MainForm, runs CalcCase, and reads the outlet flow from Grid2,
' converted to MMscfd. If bisection ends without reaching the tolerance, ScanForFlow sweeps the
' original range in two passes, narrowing toward the nearest flows on either side. Loading seeds
' the range limits from Grid1 channels whose stage matches the inlet selection. Unit changes are
' written back to shared layout settings and marked dirty, so MainForm refreshes its units before
' the next run.
Imports UnitConversion
Imports ACI_Message_Box

Public Class FlowAdjustForm
    ''' <summary>
    ''' Pressure limits set by GetPressureRange, used as the default values and bounds of both range
    ''' controls.
    ''' </summary>
    Private sngMinPs As Single
    Private sngMaxPs As Single

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdProceed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProceed.Click
        ' Dimension the local vars
        Dim sngMidPs As Single
        Dim sngLowPs As Single
        Dim sngHighPs As Single
        Dim sngDesiredFlow As Single
        Dim intTry As Integer
        Dim intInlet As Integer
        Dim intOutlet As Integer
        Dim intOutletRow As Integer
        Dim sngFlowError As Single
        Dim sngOutletPs As Single
        Dim objMsgBox As New ACI_Message_Box.ACIMsgBox

        Dim frmMain As MainForm = My.Forms.MainForm

        ' Units changed on this form must reach MainForm before any of its values are read, and
        ' the flag is cleared so this happens once per change.
        If ScreenHelpers.IsDirty = True Then
            frmMain.SetUnitValues()
            ScreenHelpers.IsDirty = False
        End If

        intInlet = ComboBox1.SelectedIndex
        intOutlet = ComboBox2.SelectedIndex
        ' Grid2 rows are one above the outlet index, so outlet 0 is read from row 1.
        intOutletRow = ComboBox2.SelectedIndex + 1

        Select Case intOutlet
            Case 0
                sngOutletPs = frmMain.ucOutlet0.ReturnValue
            Case 1
                sngOutletPs = frmMain.ucOutlet1.ReturnValue
            Case 2
                sngOutletPs = frmMain.ucOutlet2.ReturnValue
            Case 3
                sngOutletPs = frmMain.ucOutlet3.ReturnValue
            Case 4
                sngOutletPs = frmMain.ucOutlet4.ReturnValue
        End Select

        sngDesiredFlow = ucDesiredFlow.ReturnValue
        ' The desired flow is the divisor in the relative error below, so zero or negative values
        ' are rejected before any calculation runs.
        If sngDesiredFlow <= 0 Then
            objMsgBox.Display(ScreenHelpers.Translations.GetString("sBadDesiredFlow"), MsgBoxStyle.OkOnly, ScreenHelpers.Translations.GetString("sMsgBoxTitle"), "", ScreenHelpers.Translations.GetString("sOk"), "", Nothing, Nothing)
            Exit Sub
        End If
        My.Forms.MainForm.Cursor = System.Windows.Forms.Cursors.WaitCursor
        sngLowPs = ucMinPsRange.ReturnValue
        sngHighPs = ucMaxPsRange.ReturnValue
        ' Bisection overwrites the low and high bounds, so the full user range is kept for the
        ' fallback scan.
        Dim sngOrigMinPs As Single = sngLowPs
        Dim sngOrigMaxPs As Single = sngHighPs


        ' There are at most 15 tries, and the loop stops early once the half-width drops below
        ' 0.1. For a 0 to 100 range the width halves each try, so the check exits on try 10
        ' (half-width about 0.098).
        For intTry = 1 To 15
            sngMidPs = (sngLowPs + sngHighPs) / 2
            If (sngHighPs - sngMidPs) < 0.1 Then Exit For


            Select Case intInlet
                Case 0
                    frmMain.ucInlet0.ReturnValue = sngMidPs
                Case 1
                    frmMain.ucInlet1.ReturnValue = sngMidPs
                Case 2
                    frmMain.ucInlet2.ReturnValue = sngMidPs
                Case 3
                    frmMain.ucInlet3.ReturnValue = sngMidPs
                Case 4
                    frmMain.ucInlet4.ReturnValue = sngMidPs
            End Select

            ' DoEvents lets the grid and UI update between the calculation and the read.
            frmMain.CalcCase()
            System.Windows.Forms.Application.DoEvents()

            ' The relative error is flow divided by desired, minus 1. For a desired flow of 10 and
            ' a grid flow of 10.5 MMscfd it is 0.05.
            sngFlowError = CSng(ScreenHelpers.Converter.Convert(ScreenHelpers.ParseFloatOrZero(CStr(frmMain.Grid2(1, intOutletRow).Value)), UnitConversion.UnitTypeEnum.TypeFlowRate, ScreenHelpers.Layout.m_FlowRateUOMs, "MMscfd") / sngDesiredFlow - 1)

            ' Too much flow lowers the upper bound, which treats flow as rising with inlet
            ' pressure. An error within ±0.1% leaves the midpoint in the inlet control and ends
            ' the search.
            If sngFlowError > 0.001 Then
                sngHighPs = sngMidPs
            ElseIf sngFlowError < -0.001 Then
                sngLowPs = sngMidPs
            Else
                My.Forms.MainForm.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If
        Next

        frmMain = Nothing
        ScanForFlow(sngDesiredFlow, sngOrigMinPs, sngOrigMaxPs, intInlet, intOutletRow)

        My.Forms.MainForm.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Two passes of 51 evenly spaced pressures, each step running a full MainForm calculation. The
    ''' bounds shrink to the pressures giving the closest flow above and below the target. For a 0
    ''' to 100 range, step k tries 2k.
    ''' </summary>
    Private Sub ScanForFlow(ByVal sngDesiredFlow As Single, ByVal sngMinRange As Single, ByVal sngMaxRange As Single, ByVal intInlet As Integer, ByVal intOutletRow As Integer)

        ' Dimension the local vars
        Dim sngFlowAbove As Single
        Dim sngFlowBelow As Single
        Dim intPass As Integer
        Dim sngPs As Single
        Dim sngFlow As Single
        Dim intStep As Integer

        Dim objMsgBox As New ACI_Message_Box.ACIMsgBox


        ' Sentinels: any real flow above the target beats 99999, and any positive flow below it
        ' beats 0.
        sngFlowAbove = 99999                               ' Lowest flow found above the desired flow
        sngFlowBelow = 0                                   ' Highest flow found below the desired flow

        My.Forms.MainForm.Cursor = System.Windows.Forms.Cursors.WaitCursor
        For intPass = 1 To 2
            For intStep = 0 To 50

                sngPs = CSng(sngMinRange + intStep / 50 * (sngMaxRange - sngMinRange))

                With My.Forms.MainForm
                    Select Case intInlet
                        Case 0
                            .ucInlet0.ReturnValue = sngPs
                        Case 1
                            .ucInlet1.ReturnValue = sngPs
                        Case 2
                            .ucInlet2.ReturnValue = sngPs
                        Case 3
                            .ucInlet3.ReturnValue = sngPs
                        Case 4
                            .ucInlet4.ReturnValue = sngPs
                    End Select
                    .CalcCase()
                    System.Windows.Forms.Application.DoEvents()

                    sngFlow = CSng(ScreenHelpers.Converter.Convert(ScreenHelpers.ParseFloatOrZero(CStr(.Grid2(1, intOutletRow).Value)), UnitConversion.UnitTypeEnum.TypeFlowRate, ScreenHelpers.Layout.m_FlowRateUOMs, "MMscfd"))
                End With

                ' The range bounds change inside the loop, so later steps of the same pass are
                ' spread over the narrowed range.
                If sngFlow > sngDesiredFlow And sngFlow < sngFlowAbove Then
                    sngFlowAbove = sngFlow
                    sngMaxRange = sngPs
                ElseIf sngFlow < sngDesiredFlow And sngFlow > sngFlowBelow Then
                    sngFlowBelow = sngFlow
                    sngMinRange = sngPs
                ElseIf sngFlow = sngDesiredFlow Then
                    ' Only an exact float match skips the message. Otherwise the message shows
                    ' after both passes, with the inlet left at the last pressure tried.
                    GoTo FlowMatched
                End If
            Next
        Next

        objMsgBox.Display(ScreenHelpers.Translations.GetString("sNoSolution"), MsgBoxStyle.OkOnly, ScreenHelpers.Translations.GetString("sMsgBoxTitle"), "", ScreenHelpers.Translations.GetString("sOk"), "", Nothing, Nothing)
FlowMatched:
    End Sub

    ''' <summary>
    ''' Wired up in Load; records the new flow unit globally and marks MainForm's units as stale.
    ''' </summary>
    Private Sub ucDesiredFlow_UnitsChanged(ByVal sender As System.Object)
        ScreenHelpers.Layout.m_FlowRateUOMs = ucDesiredFlow.DisplayUnit
        ScreenHelpers.IsDirty = True
    End Sub

    Private Sub FlowAdjustForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Pressure controls on this form need the current atmospheric pressure, presumably for
        ' gauge and absolute conversions.
        ScreenHelpers.SetAtmPressureRecursive(Me, ScreenHelpers.Layout.AtmPressure)
        ComboBox1.SelectedIndex = 0
        ComboBox2.SelectedIndex = 0

        ' Set the default units of the unit convert controls
        ucDesiredFlow.DisplayValue = 0
        ucDesiredFlow.DisplayUnit = ScreenHelpers.Layout.m_FlowRateUOMs
        ucMinPsRange.DisplayUnit = ScreenHelpers.Layout.m_PressureUOMs
        ucMaxPsRange.DisplayUnit = ScreenHelpers.Layout.m_PressureUOMs

        ' The range must be computed after the combo defaults are set, because it reads
        ' ComboBox1's text.
        GetPressureRange()
        ucMinPsRange.ReturnValue = sngMinPs
        ucMinPsRange.Min = sngMinPs
        ucMinPsRange.Max = sngMaxPs

        ucMaxPsRange.ReturnValue = sngMaxPs
        ucMaxPsRange.Min = sngMinPs
        ucMaxPsRange.Max = sngMaxPs

        ' Handlers are attached only after the units above are set, so those assignments don't
        ' mark the layout dirty.
        AddHandler ucDesiredFlow.UnitsChanged, AddressOf ucDesiredFlow_UnitsChanged
        AddHandler ucMinPsRange.UnitsChanged, AddressOf ucPsRange_UnitsChanged
        AddHandler ucMaxPsRange.UnitsChanged, AddressOf ucPsRange_UnitsChanged

    End Sub

    ''' <summary>
    ''' The stage is the last character of the inlet selection text and is matched against Grid1 row
    ''' 5. The range is the intersection of RangeInfo(1,1) to RangeInfo(1,2) over the matching
    ''' visible channels, starting from 0 to 100000000, which stays in place when nothing matches.
    ''' Column 0 is skipped.
    ''' </summary>
    Private Sub GetPressureRange()

        ' Dimension the local vars
        Dim intCol As Integer
        Dim strStage As String
        Dim sngMin As Single
        Dim sngMax As Single


        strStage = Strings.Right(ComboBox1.Text, 1)
        sngMin = 0
        sngMax = 100000000


        With My.Forms.MainForm
            For intCol = 1 To (.Grid1.ColumnCount - 1)
                If .Grid1.Columns(intCol).Visible = True Then
                    If strStage = Trim(CStr(.Grid1(intCol, 5).Value)) Then
                        sngMin = Math.Max(sngMin, ScreenHelpers.Channels(intCol).RangeInfo(1, 1))
                        sngMax = Math.Min(sngMax, ScreenHelpers.Channels(intCol).RangeInfo(1, 2))
                    End If
                End If
            Next
        End With

        sngMinPs = sngMin
        sngMaxPs = sngMax

    End Sub

    Private Sub ucPsRange_UnitsChanged(ByVal sender As System.Object)
        ' ****************************************************
        '
        '   Notes: This procedure handles what happens when the
        '       units for Max/Min change in this form.  The min
        '       and max controls must always show the same units.
        '
        ' ****************************************************
        If sender Is ucMinPsRange Then
            ucMaxPsRange.DisplayUnit = ucMinPsRange.DisplayUnit
        Else
            ucMinPsRange.DisplayUnit = ucMaxPsRange.DisplayUnit
        End If

        ' The code above handles the min/max of the form, so store in the real variable.
        ScreenHelpers.Layout.m_PressureUOMs = ucMaxPsRange.DisplayUnit
        ' Makes the next Proceed call SetUnitValues on MainForm.
        ScreenHelpers.IsDirty = True

    End Sub


End Class
