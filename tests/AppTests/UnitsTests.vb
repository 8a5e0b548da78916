' Set units and define units.
Public Class UnitsTests

    ''' <summary>
    ''' Checks that the six unit pickers open on psiG, ° F, scf/hr, MMscfd, HP and psiA. Then it
    ''' picks a metric unit in each, presses Proceed, and expects the choices in Layout and in the
    ''' main window's fields, values and grid header.
    ''' </summary>
    <Fact>
    Public Sub SetUnitsProceedStoresUnitsAndMainWindowShowsThem()
        Ui.Run(Sub()
            Dim main = Ui.Main()
            ' The inlet is set to 100 while pressure is still psiG. After the switch it must show
            ' that same pressure converted to kPaG at two decimals.
            main.ucInlet0.ReturnValue = 100
            Ui.Drive(Sub() main.mnuSetUnits.PerformClick(), Sub(f)
                Dim form = DirectCast(f, SetUnitsForm)
                Dim units = {form.ucPressureUnits, form.ucTemperatureUnits, form.ucFuelRateUnits, form.ucFlowUnits, form.ucLoadUnits, form.ucAbsPressUnits}
                Assert.Equal({"psiG", "° F", "scf/hr", "MMscfd", "HP", "psiA"}, units.Select(Function(u) u.DisplayUnit))
                Dim chosen = {"kPaG", "° C", "m3/hr", "E3m3/d", "kW", "kPaA"}
                ' Index n pairs each picker with the unit at the same place in chosen, so 0 To 5
                ' covers all six.
                For n = 0 To 5
                    Ui.ChooseUnit(units(n), chosen(n))
                Next
                form.cmdProceed.PerformClick()
            End Sub)
            With ScreenHelpers.Layout
                Assert.Equal({"kPaG", "° C", "m3/hr", "E3m3/d", "kW", "kPaA"}, {.m_PressureUOMs, .m_TemperatureUOMs, .m_FuelRateUOMs, .m_FlowRateUOMs, .m_LoadUOM, .m_AbsPressureUOMs})
            End With
            Assert.Equal("kPaG", main.ucOutlet4.DisplayUnit)
            Assert.Equal(ScreenHelpers.Converter.Convert(100, UnitConversion.UnitTypeEnum.TypePressure, "psiG", "kPaG").ToString("0.00"), main.ucInlet0.ActualText)
            ' Column 1, row 0 of Grid2 shows the flow unit.
            Assert.Equal("E3m3/d", main.Grid2(1, 0).Value)
        End Sub)
    End Sub

    ''' <summary>
    ''' Choices made before Cancel must leave Layout's units and the main window's display units at
    ''' their defaults.
    ''' </summary>
    <Fact>
    Public Sub SetUnitsCancelDiscardsChoices()
        Ui.Run(Sub()
            Dim main = Ui.Main()
            Ui.Drive(Sub() main.mnuSetUnits.PerformClick(), Sub(f)
                Dim form = DirectCast(f, SetUnitsForm)
                Ui.ChooseUnit(form.ucPressureUnits, "barG")
                Ui.ChooseUnit(form.ucFlowUnits, "E3m3/d")
                form.cmdCancel.PerformClick()
            End Sub)
            Assert.Equal({"psiG", "MMscfd"}, {ScreenHelpers.Layout.m_PressureUOMs, ScreenHelpers.Layout.m_FlowRateUOMs})
            Assert.Equal("psiG", main.ucInlet0.DisplayUnit)
        End Sub)
    End Sub

    <Fact>
    Public Sub DefineUnitsByDropAndMainWindowShowsThem()
        Ui.Run(Sub()
            Dim main = Ui.Main()
            Dim a = Ui.TempFile("a.rvf", "Stage=1", "Suction=50,200", "Discharge=600,800", "Flow=4,3", "Flow=16,14")
            Dim b = Ui.TempFile("b.rvf", "Stage=2", "Suction=500,700", "Discharge=1200,1400", "Flow=10,9", "Flow=14,13")
            Dim kept = Ui.TempFile("kept.rvf", "Stage=3", "Suction=10,20", "Discharge=30,40", "Flow=1,1", "Flow=2,2")
            ' Giving slot 2 a key first makes the dropped files skip the row already taken. File a
            ' fills row 0, kept stays on row 1, b goes to row 2 and the fourth row stays empty.
            ScreenHelpers.Layout.Labels(2) = New ScreenHelpers.LabelPair With {.Key = kept, .Value = "Kept"}
            Ui.Drive(Sub() main.mnuDefineUnits.PerformClick(), Sub(f)
                Dim form = DirectCast(f, DefineUnitsForm)
                Assert.Equal({"#1", "Unit #1", "Kept"}, {form.Grid1(0, 0).Value, form.Grid1(1, 0).Value, form.Grid1(1, 1).Value})
                Dim files As New DataObject(DataFormats.FileDrop, New String() {a, Ui.TempFile("notes.txt", "x"), b})
                Ui.Invoke(form.Grid1, "OnDragDrop", New DragEventArgs(files, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                ' Appending "" turns a cell holding Nothing into an empty string, so it can be
                ' compared with "".
                Assert.Equal({a, kept, b, ""}, {form.Grid1(3, 0).Value, form.Grid1(3, 1).Value, form.Grid1(3, 2).Value, form.Grid1(3, 3).Value & ""})
                form.Grid1(1, 0).Value = "Alpha"
                form.cmdContinue.PerformClick()
            End Sub)
            With ScreenHelpers.Layout
                ' Grid row r is stored as Labels(r + 1). Row 2, given only a file, keeps its
                ' default name "Unit #3".
                Assert.Equal({"Alpha", a, "Unit #3", b}, {.Labels(1).Value, .Labels(1).Key, .Labels(3).Value, .Labels(3).Key})
            End With
            ' Main columns 1 to 3 show the three defined units; column 4 has none and stays
            ' hidden.
            Assert.Equal({True, True, True, False}, Enumerable.Range(1, 4).Select(Function(n) main.Grid1.Columns(n).Visible))
            Assert.Equal({"Alpha", "a.rvf", "50.0 - 200.0", "600.0 - 800.0"}, Enumerable.Range(0, 4).Select(Function(r) CStr(main.Grid1(1, r).Value)))
            ' Row 5 of the main grid holds each unit's stage from its file's Stage= line: a is 1,
            ' kept is 3 and b is 2.
            Assert.Equal({1, 3, 2}, {main.Grid1(1, 5).Value, main.Grid1(2, 5).Value, main.Grid1(3, 5).Value})
        End Sub)
    End Sub

    <Fact>
    Public Sub PasteSplitsDeleteKeepsNumbersContinueSavesOnlyChanges()
        Ui.Run(Sub()
            Dim main = Ui.Main()
            Dim saved = Ui.TempFile("saved.txt")
            Dim unit = Ui.TempFile("p.rvf", "Stage=4", "Suction=10,20", "Discharge=30,40", "Flow=1,1", "Flow=2,2")
            ScreenHelpers.CurrentFilePath = saved
            Ui.Drive(Sub() main.mnuDefineUnits.PerformClick(), Sub(f)
                Dim form = DirectCast(f, DefineUnitsForm)
                ' The paste starts at column 1, row 4. Tab-separated fields fill the next columns,
                ' so "x" lands in column 2 and the path in column 3. "Beta" starts row 5.
                form.Grid1.CurrentCell = form.Grid1(1, 4)
                Clipboard.SetText("Alpha" & vbTab & "x" & vbTab & unit & vbCrLf & "Beta")
                Ui.Invoke(form.Grid1, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.V))
                Assert.Equal({"Alpha", unit, "Beta"}, {form.Grid1(1, 4).Value, form.Grid1(3, 4).Value, form.Grid1(1, 5).Value})
                ' A spreadsheet's copy ends with a line break, which starts no row of its own.
                form.Grid1.CurrentCell = form.Grid1(1, 6)
                Clipboard.SetText("Gamma" & vbCrLf)
                Ui.Invoke(form.Grid1, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.V))
                ' Row 7 keeps its default "Unit #8", so the trailing break pasted no empty row
                ' over it.
                Assert.Equal({"Gamma", "Unit #8"}, {form.Grid1(1, 6).Value, form.Grid1(1, 7).Value})
                form.Grid1.ClearSelection()
                form.Grid1(0, 5).Selected = True
                form.Grid1(1, 5).Selected = True
                ' Delete empties the selected name cell but leaves the row number "#6" in column
                ' 0.
                Ui.Invoke(form.Grid1, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                Assert.Equal({"#6", ""}, {form.Grid1(0, 5).Value, form.Grid1(1, 5).Value})
                form.ucAtmPress.ReturnValue = 14.2
                form.ucBasePress.ReturnValue = 14.4
                form.ucBaseTemp.ReturnValue = 59
                form.cmdContinue.PerformClick()
            End Sub)
            With ScreenHelpers.Layout
                ' Row 4 is stored as Labels(5). Row 5's emptied name comes back in Labels(6) as
                ' the default "Unit #6".
                Assert.Equal({"Alpha", unit, "Unit #6"}, {.Labels(5).Value, .Labels(5).Key, .Labels(6).Value})
                Assert.Equal({14.2!, 14.4!, 59.0!}, {.AtmPressure, .BasePressure, .BaseTemperature})
            End With
            Assert.True(main.Grid1.Columns(5).Visible)
            ' CurrentFilePath points at saved, yet this first Continue doesn't create the file.
            Assert.False(File.Exists(saved))
            ' A unit changed by the user is a change: Continue saves.
            Ui.Drive(Sub() main.mnuDefineUnits.PerformClick(), Sub(f)
                Dim form = DirectCast(f, DefineUnitsForm)
                Ui.ChooseUnit(form.ucAtmPress, "kPaA")
                ' Picking a unit for atmospheric pressure also sets the base pressure picker to
                ' the same unit.
                Assert.Equal("kPaA", form.ucBasePress.DisplayUnit)
                form.cmdContinue.PerformClick()
            End Sub)
            Assert.Equal("kPaA", ScreenHelpers.Layout.AtmPressureUnit)
            Dim lines = File.ReadAllLines(saved)
            ' The stored 14.2 psiA is written in the unit beside it.
            Dim atm = lines(0).Split(vbTab(0))
            Assert.Equal({"AtmPressure", "kPaA"}, {atm(0), atm(2)})
            ' 14.2 psiA × 6.894757 ≈ 97.9055, so the value compared to three places is 97.906
            ' kPaA.
            Assert.Equal(97.906, CDbl(atm(1)), 3)
            ' The ninth line of the saved file holds Unit5's name and path, separated by tabs.
            Assert.Equal("Unit5" & vbTab & "Alpha" & vbTab & unit, lines(8))
        End Sub)
    End Sub
End Class
