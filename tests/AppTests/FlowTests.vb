' Flow adjust and the calculated case: units loaded from .rvf files through Layout and the main
' window's own load routine.
Public Class FlowTests

    ''' <summary>
    ''' Stage 1: A gives 0.076 * suction at discharge 700, B 2 + 0.05 * (suction - 40); stage 2: C
    ''' gives 12 at 600/1300. Column 4 has a name and no file.
    ''' </summary>
    Private Function LoadUnits() As MainForm
        ' Ui.Main sets up the layout and loads units while no label has a file, so the units below
        ' come only from the labels set next.
        Dim main = Ui.Main()
        Dim files = {Ui.TempFile("A.rvf", "Stage=1", "Suction=50,100,150,200", "Discharge=600,800", "Flow=4,3.6", "Flow=8,7.2", "Flow=12,10.8", "Flow=16,14.4"),
                     Ui.TempFile("B.rvf", "Stage=1", "Suction=40,200", "Discharge=600,800", "Flow=2,2", "Flow=10,10"),
                     Ui.TempFile("C.rvf", "Stage=2", "Suction=500,700", "Discharge=1200,1400", "Flow=10,10", "Flow=14,14"), ""}
        ' Keys 1 to 4 take the four paths; the fourth is the empty string, so its column has a
        ' name and nothing to load.
        For n = 1 To 4
            ScreenHelpers.Layout.Labels(n) = New ScreenHelpers.LabelPair With {.Key = files(n - 1), .Value = "Unit " & n}
        Next
        ' LoadUnits has to run after the labels are set, because it reads each unit's file from
        ' them.
        Ui.Invoke(main, "LoadUnits")
        ' Stage 1 discharge is 700, and stage 2 runs at 600 suction and 1300 discharge. Each test
        ' sets the stage 1 suction itself.
        main.ucOutlet0.ReturnValue = 700
        main.ucInlet1.ReturnValue = 600
        main.ucOutlet1.ReturnValue = 1300
        Return main
    End Function

    <Fact>
    Public Sub CalcCaseSumsUnitFlowsPerOutletInFlowUnit()
        Ui.Run(Sub()
            Dim main = LoadUnits()
            main.ucInlet0.ReturnValue = 100
            main.CalcCase()
            ' At suction 100 and discharge 700, A lies midway between 8 and 7.2, giving 7.6. B
            ' gives 2 + 0.05 * 60 = 5. C gives 12. The fourth unit, with no file, gets no column
            ' shown.
            Assert.Equal({"7.600", "5.000", "12.000"}, Enumerable.Range(1, 3).Select(Function(n) main.Grid1(n, 4).Value))
            Assert.False(main.Grid1.Columns(4).Visible)
            ' Outlet sums: stage 1 is 7.6 + 5 = 12.6, stage 2 is 12, and the third outlet has no
            ' unit, so it is 0.
            Assert.Equal({"12.600", "12.000", "0.000"}, Enumerable.Range(1, 3).Select(Function(r) main.Grid2(1, r).Value))
            ' After the flow unit changes, SetUnitValues has to show the same 12.6 MMscfd in the
            ' new unit, to three places.
            ScreenHelpers.Layout.m_FlowRateUOMs = "E3m3/d"
            main.SetUnitValues()
            Assert.Equal(ScreenHelpers.Converter.Convert(12.6!, UnitConversion.UnitTypeEnum.TypeFlowRate, "MMscfd", "E3m3/d").ToString("0.000"), main.Grid2(1, 1).Value)
        End Sub)
    End Sub

    <Fact>
    Public Sub FlowAdjustLeavesInletAtDesiredFlowInChosenUnit()
        Ui.Run(Sub()
            Dim main = LoadUnits()
            Ui.Drive(Sub() main.mnuFlowAdjust.PerformClick(), Sub(f)
                Dim form = DirectCast(f, FlowAdjustForm)
                ' The dialog opens on stage 1. Its suction range of 50 to 200 is the span that
                ' both A (50 to 200) and B (40 to 200) cover.
                Assert.Equal({"Inlet 1", "Outlet 1"}, {form.ComboBox1.Text, form.ComboBox2.Text})
                Assert.Equal({50.0!, 200.0!}, {form.ucMinPsRange.ReturnValue, form.ucMaxPsRange.ReturnValue})
                Ui.ChooseUnit(form.ucDesiredFlow, "E3m3/d")
                ' The list shows E3m3/d, but ReturnValue is set in the return unit, which the
                ' check below takes as MMscfd.
                form.ucDesiredFlow.ReturnValue = 12
                form.cmdProceed.PerformClick()
                form.cmdCancel.PerformClick()
            End Sub)
            ' The chosen unit carries over to the main grid's flow header.
            Assert.Equal("E3m3/d", main.Grid2(1, 0).Value)
            ' The grid value is turned back to MMscfd to compare it with the 12 asked for.
            Dim flow = ScreenHelpers.Converter.Convert(CDbl(main.Grid2(1, 1).Value), UnitConversion.UnitTypeEnum.TypeFlowRate, "E3m3/d", "MMscfd")
            Assert.InRange(flow, 12 * 0.999, 12 * 1.001)
            ' Stage 1 gives 0.076s + 2 + 0.05(s - 40) = 0.126s, so 12 / 0.126 ≈ 95.2.
            Assert.InRange(main.ucInlet0.ReturnValue, 94.0!, 96.5!)
        End Sub)
    End Sub

    <Fact>
    Public Sub FlowAdjustRefusesZeroFlowAndReportsUnreachableFlow()
        Ui.Run(Sub()
            Dim main = LoadUnits()
            main.ucInlet0.ReturnValue = 100
            main.CalcCase()
            Dim shown As New List(Of String)
            For Each desired In {0.0!, 1.0!}
                Ui.Drive(Sub() main.mnuFlowAdjust.PerformClick(), Sub(f)
                    Dim form = DirectCast(f, FlowAdjustForm)
                    form.ucDesiredFlow.ReturnValue = desired
                    form.cmdProceed.PerformClick()
                    form.cmdCancel.PerformClick()
                End Sub, Sub(box) shown.Add(Ui.MessageText(box)))
                ' A zero flow is refused before anything changes, so the inlet stays at 100 and
                ' the sum stays at 12.6.
                If desired = 0 Then Assert.Equal({100.0!, "12.600"}, {main.ucInlet0.ReturnValue, main.Grid2(1, 1).Value})
                ' Every flow of outlet 1 lies above 1, so the scan ends at the lowest inlet pressure.
                If desired = 1 Then Assert.Equal(50.0!, main.ucInlet0.ReturnValue)
            Next
            ' Exactly one message per run, in order, each in the current language.
            Assert.Equal({"sBadDesiredFlow", "sNoSolution"}.Select(Function(s) ScreenHelpers.Translations.GetString(s)), shown)
        End Sub)
    End Sub
End Class
