''' <summary>
''' MainForm is the staging sheet. Grid1 has one column per unit channel, and Grid2 holds the summed
''' flow per outlet. LoadUnits loads each unit file named in Layout.Labels into
''' ScreenHelpers.Channels and shows the columns that loaded. CalcCase reads the stage pressures
''' from the inlet and outlet controls, asks each shown channel for its flow, and writes per-unit
''' flows and per-outlet totals. SetUnitValues applies Layout's units to the controls and ends with
''' CalcCase. FlowAdjustForm drives the same path by setting an inlet value, calling CalcCase and
''' reading back Grid2.
''' </summary>
Public Class MainForm

    Public Sub New()
        Dim x As Integer

        InitializeComponent()

        ' Grid1: column 0 holds the row captions, column n the unit in Labels(n) and Channels(n).
        ' Row 5 is the unit's stage, which FlowAdjustForm reads as well.
        ScreenHelpers.SetDoubleBuffered(Grid1, True)
        Grid1.ColumnCount = ScreenHelpers.MaxChannels + 1
        Grid1.RowCount = 6
        For x = 0 To 5
            ' Choose is 1-based, so x + 1 maps row 0 to "Unit" and row 5 to "Stage".
            Grid1(0, x).Value = Choose(x + 1, "Unit", "File", "Suction range", "Discharge range", "Flow", "Stage")
        Next
        For x = 1 To ScreenHelpers.MaxChannels
            ' Every unit column starts hidden. CalcCase skips hidden columns, and LoadUnits shows
            ' a column only when its file loads.
            Grid1.Columns(x).Visible = False
            Grid1.Columns(x).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Grid2: row 0 names the flow unit, rows 1 to 5 hold the flow of outlets 1 to 5.
        Grid2.RowCount = 6
        Grid2(0, 0).Value = "Unit"
        For x = 1 To 5
            Grid2(0, x).Value = "Outlet " & x
        Next
    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        SetUnitValues()
    End Sub

    Private Function Inlets() As UnitConversion.UnitConvert()
        ' A new array is built on each call. Index i holds the control for stage i + 1, which
        ' CalcCase relies on.
        Return {ucInlet0, ucInlet1, ucInlet2, ucInlet3, ucInlet4}
    End Function

    Private Function Outlets() As UnitConversion.UnitConvert()
        Return {ucOutlet0, ucOutlet1, ucOutlet2, ucOutlet3, ucOutlet4}
    End Function

    ''' <summary>
    ''' Loads each defined unit's file into its channel. A column is shown only while its unit has
    ''' a file that loaded.
    ''' </summary>
    Private Sub LoadUnits()
        Dim n As Integer
        Dim objMsgBox As New ACI_Message_Box.ACIMsgBox

        For n = 1 To ScreenHelpers.MaxChannels
            With ScreenHelpers.Layout.Labels(n)
                ' Each column is hidden again first, so a unit whose file is cleared or now fails
                ' to load drops out of CalcCase even if it was shown before.
                Grid1.Columns(n).Visible = False
                Grid1.Columns(n).HeaderText = .Value
                Grid1(n, 0).Value = .Value
                Grid1(n, 1).Value = ScreenHelpers.GetFileNameOrDirectory(.Key)
                ' With an empty Key no load is tried, so the column stays hidden but still carries
                ' its label.
                If .Key <> "" Then
                    Try
                        ScreenHelpers.Channels(n).LoadRvfFile(.Key)
                        Grid1(n, 5).Value = ScreenHelpers.Channels(n).Stage
                        Grid1.Columns(n).Visible = True
                    Catch ex As Exception
                        ' A failed load shows the path and the error, and the loop goes on to the
                        ' next unit.
                        objMsgBox.Display(.Key & vbCrLf & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, ScreenHelpers.Translations.GetString("sMsgBoxTitle"), "", ScreenHelpers.Translations.GetString("sOk"), "", Nothing, Nothing)
                    End Try
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' Each shown unit's flow at its stage's inlet and outlet pressure (psiG), summed per outlet into
    ''' Grid2 in the flow display unit.
    ''' </summary>
    Public Sub CalcCase()
        Dim n As Integer, stage As Integer
        Dim flow As Single
        ' The array is local, so the totals restart at zero on every call. Indexes 1 to 5 are
        ' stage numbers and match Grid2 rows 1 to 5.
        Dim sums(5) As Single

        For n = 1 To ScreenHelpers.MaxChannels
            If Grid1.Columns(n).Visible Then
                ' Val takes the leading number of the stage text. No number gives 0, which is
                ' outside 1 to 5, so that unit shows a flow of 0 and adds to no outlet.
                stage = CInt(Val(Grid1(n, 5).Value))
                With ScreenHelpers.Channels(n)
                    Grid1(n, 2).Value = FormatPressure(.RangeInfo(1, 1)) & " - " & FormatPressure(.RangeInfo(1, 2))
                    Grid1(n, 3).Value = FormatPressure(.RangeInfo(2, 1)) & " - " & FormatPressure(.RangeInfo(2, 2))
                    flow = 0
                    If stage >= 1 And stage <= 5 Then
                        ' For example, stage 3 uses ucInlet2 and ucOutlet2, and its flow is added
                        ' to sums(3). That total lands in Grid2 row 3.
                        flow = .CalcFlow(Inlets()(stage - 1).ReturnValue, Outlets()(stage - 1).ReturnValue)
                        sums(stage) = sums(stage) + flow
                    End If
                    Grid1(n, 4).Value = FormatFlow(flow)
                End With
            End If
        Next

        For n = 1 To 5
            ' The flow goes into the grid as formatted text in the display unit. FlowAdjustForm
            ' parses it back and converts it to MMscfd, so its precision is three decimals of the
            ' display unit.
            Grid2(1, n).Value = FormatFlow(sums(n))
        Next
    End Sub

    Private Function FormatPressure(ByVal psig As Single) As String
        ' The value is converted from psiG to the display pressure unit and kept to one decimal,
        ' e.g. 1000 psiG shown in psiG gives "1000.0".
        Return ScreenHelpers.Converter.Convert(psig, UnitConversion.UnitTypeEnum.TypePressure, "psiG", ScreenHelpers.Layout.m_PressureUOMs).ToString("0.0")
    End Function

    Private Function FormatFlow(ByVal mmscfd As Single) As String
        Return ScreenHelpers.Converter.Convert(mmscfd, UnitConversion.UnitTypeEnum.TypeFlowRate, "MMscfd", ScreenHelpers.Layout.m_FlowRateUOMs).ToString("0.000")
    End Function

    ''' <summary>
    ''' Shows the stage pressures and the flows in the units stored in Layout.
    ''' </summary>
    Public Sub SetUnitValues()
        Dim control As UnitConversion.UnitConvert

        For Each control In Inlets()
            control.DisplayUnit = ScreenHelpers.Layout.m_PressureUOMs
        Next
        For Each control In Outlets()
            control.DisplayUnit = ScreenHelpers.Layout.m_PressureUOMs
        Next
        ScreenHelpers.SetAtmPressureRecursive(Me, ScreenHelpers.Layout.AtmPressure)
        Grid2(1, 0).Value = ScreenHelpers.Layout.m_FlowRateUOMs
        CalcCase()
    End Sub

    ''' <summary>
    ''' Writes Layout as plain text to CurrentFilePath, asking for a path when there is none.
    ''' </summary>
    Public Sub SaveEnergyWaveFile()
        Dim n As Integer

        ' With no current path a save dialog is shown. Cancelling returns without writing, and the
        ' path stays unset.
        If ScreenHelpers.CurrentFilePath = "" Then
            Using dialog As New SaveFileDialog
                dialog.Filter = "Text file (*.txt)|*.txt"
                If dialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                ScreenHelpers.CurrentFilePath = dialog.FileName
            End Using
        End If

        Using writer As New IO.StreamWriter(ScreenHelpers.CurrentFilePath)
            With ScreenHelpers.Layout
                ' AtmPressure and BasePressure are held in psiA and written in AtmPressureUnit.
                ' Each line is a key, a tab, the value, a tab and the unit.
                writer.WriteLine("AtmPressure" & vbTab & ScreenHelpers.Converter.Convert(.AtmPressure, UnitConversion.UnitTypeEnum.TypeAbsPressure, "psiA", .AtmPressureUnit) & vbTab & .AtmPressureUnit)
                writer.WriteLine("BasePressure" & vbTab & ScreenHelpers.Converter.Convert(.BasePressure, UnitConversion.UnitTypeEnum.TypeAbsPressure, "psiA", .AtmPressureUnit) & vbTab & .AtmPressureUnit)
                writer.WriteLine("BaseTemperature" & vbTab & ScreenHelpers.Converter.Convert(.BaseTemperature, UnitConversion.UnitTypeEnum.TypeTemperature, "° F", .BaseTemperatureUnit) & vbTab & .BaseTemperatureUnit)
                writer.WriteLine("Units" & vbTab & .m_PressureUOMs & vbTab & .m_TemperatureUOMs & vbTab & .m_FuelRateUOMs & vbTab & .m_FlowRateUOMs & vbTab & .m_LoadUOM & vbTab & .m_AbsPressureUOMs)
                For n = 1 To ScreenHelpers.MaxChannels
                    ' One line is written for each channel 1 to MaxChannels, even when its label
                    ' and path are empty, so the line count is fixed.
                    writer.WriteLine("Unit" & n & vbTab & .Labels(n).Value & vbTab & .Labels(n).Key)
                Next
            End With
        End Using
    End Sub

    Private Sub ucStage_EnterKeyPressed(ByVal sender As Object) Handles ucInlet0.EnterKeyPressed, ucInlet1.EnterKeyPressed, ucInlet2.EnterKeyPressed, ucInlet3.EnterKeyPressed, ucInlet4.EnterKeyPressed, ucOutlet0.EnterKeyPressed, ucOutlet1.EnterKeyPressed, ucOutlet2.EnterKeyPressed, ucOutlet3.EnterKeyPressed, ucOutlet4.EnterKeyPressed
        ' Pressing Enter in any inlet or outlet control recalculates every shown unit.
        CalcCase()
    End Sub

    Private Sub mnuDefineUnits_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDefineUnits.Click
        Using form As New DefineUnitsForm
            form.ShowDialog(Me)
        End Using
        ' LoadUnits runs before SetUnitValues, whose closing CalcCase gives the newly loaded units
        ' their ranges and flows at once.
        LoadUnits()
        SetUnitValues()
    End Sub

    Private Sub mnuSetUnits_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSetUnits.Click
        Using form As New SetUnitsForm
            form.ShowDialog(Me)
        End Using
    End Sub

    Private Sub mnuFlowAdjust_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFlowAdjust.Click
        Using form As New FlowAdjustForm
            form.ShowDialog(Me)
        End Using
        ' Unit changes made on the form and not yet carried over by Proceed.
        If ScreenHelpers.IsDirty Then SetUnitValues() : ScreenHelpers.IsDirty = False
    End Sub

    Private Sub mnuLegalNotice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuLegalNotice.Click
        Using form As New LegalNoticeForm
            form.ShowDialog(Me)
        End Using
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAbout.Click
        Using form As New AboutForm
            form.ShowDialog(Me)
        End Using
    End Sub
End Class
