' Embedded assemblies, screen helpers and the auto-refresh label.
Imports System.Reflection
Imports UnitConversion
Imports UnitConversion.UnitTypeEnum

Public Class HelperTests

    <Fact>
    Public Sub LoaderTakesKernelFromTheExeInMemory()
        Dim name = GetType(eRCM_Kernel.eRCM_KernelControl).Assembly.FullName
        Dim temp = Path.Combine(Path.GetTempPath(), "AppTests_kernel.dll")
        File.Delete(temp)
        ' Nothing is loaded before the first call.
        Assert.Null(EmbeddedAssemblyLoader.GetLoadedAssembly(name))
        EmbeddedAssemblyLoader.LoadEmbeddedAssembly("eRCM_Kernel.dll", "AppTests_kernel.dll")
        Dim first = EmbeddedAssemblyLoader.GetLoadedAssembly(name)
        Assert.Equal("eRCM_Kernel", first.GetName().Name)
        ' A second load keeps the assembly already loaded.
        EmbeddedAssemblyLoader.LoadEmbeddedAssembly("eRCM_Kernel.dll", "AppTests_kernel.dll")
        Assert.Same(first, EmbeddedAssemblyLoader.GetLoadedAssembly(name))
        ' A real assembly loads from memory, so no temp file is written.
        Assert.False(File.Exists(temp))
        Assert.Null(EmbeddedAssemblyLoader.GetLoadedAssembly("eRCM_Kernel"))
    End Sub

    <Fact>
    Public Sub TempFileIsReusedOnSameHashOverwrittenOtherwiseAndMissingResourceThrows()
        ' A resource that is not an assembly fails to load from memory and goes through the temp file.
        Const resource As String = "App.LanguageSelection.SetUnitsForm.resources"
        Dim data() As Byte
        ' These are the bytes the temp file must hold after the first load.
        Using stream = GetType(MainForm).Assembly.GetManifestResourceStream(resource), copy As New MemoryStream
            stream.CopyTo(copy)
            data = copy.ToArray()
        End Using
        Dim temp = Path.Combine(Path.GetTempPath(), "AppTests_loader.dll")
        ' Each load fails with BadImageFormatException or a subclass of it, but only after the
        ' bytes reach the temp file.
        Dim load As Action = Sub() Assert.ThrowsAny(Of BadImageFormatException)(Sub() EmbeddedAssemblyLoader.LoadEmbeddedAssembly(resource, "AppTests_loader.dll"))
        File.Delete(temp)
        load()
        Assert.Equal(data, File.ReadAllBytes(temp))
        Dim written = File.ReadAllBytes(temp)
        Dim old As New Date(2001, 1, 1)
        ' The file gets an old time stamp; if the file were rewritten, the time would change.
        File.SetLastWriteTime(temp, old)
        load()
        ' The bytes on disk still match the resource, so the file is reused as it is.
        Assert.Equal(old, File.GetLastWriteTime(temp))
        ' Different bytes make the loader overwrite the file with the resource again.
        File.WriteAllBytes(temp, New Byte() {1, 2, 3})
        load()
        Assert.Equal(written, File.ReadAllBytes(temp))
        File.Delete(temp)

        ' A missing resource throws a plain Exception with this message and never writes a temp
        ' file.
        Assert.Equal("none.dll is not found in Embedded Resources.", Assert.Throws(Of Exception)(Sub() EmbeddedAssemblyLoader.LoadEmbeddedAssembly("none.dll", "AppTests_none.dll")).Message)
        Assert.False(File.Exists(Path.Combine(Path.GetTempPath(), "AppTests_none.dll")))
    End Sub

    <Fact>
    Public Sub ParseScrollNameAndPathHelpers()
        ' The input goes through ToString, so the parse uses the current culture. Text that is not
        ' a number, and Nothing, both give 0.
        Assert.Equal({1.5!, 0!, 0!}, {ScreenHelpers.ParseFloatOrZero(1.5!.ToString()), ScreenHelpers.ParseFloatOrZero("abc"), ScreenHelpers.ParseFloatOrZero(Nothing)})
        Using bar As New HScrollBar With {.Maximum = 100, .LargeChange = 10}
            ' Maximum - LargeChange + 1 = 100 - 10 + 1 = 91, the highest value the user can scroll
            ' to.
            Assert.Equal(91, ScreenHelpers.GetMaxScrollValue(bar))
        End Using
        Using parent As New Panel
            Dim inner As New Panel With {.Name = "inner"}, first As New Label With {.Name = "x"}
            inner.Controls.Add(New Label With {.Name = "deep"})
            parent.Controls.AddRange({inner, first, New Label With {.Name = "x"}})
            ' Two direct children are both named "x"; the first one added wins.
            Assert.Same(first, ScreenHelpers.FindControlByName(parent, "x"))
            ' Only direct children are searched, so the label inside "inner" is not found.
            Assert.Null(ScreenHelpers.FindControlByName(parent, "deep"))
        End Using
        ' The path is 21 characters. At 20, "Data" becomes "...", which gives exactly 20.
        Assert.Equal("C:\...\Runs\file.txt", ScreenHelpers.ShortenPath("C:\Data\Runs\file.txt", 20))
        Assert.Equal("C:\Data\Runs\file.txt", ScreenHelpers.ShortenPath("C:\Data\Runs\file.txt", 21))
        Dim file = Path.Combine(Path.GetTempPath(), "units", "a.rvf")
        Assert.Equal("a.rvf", ScreenHelpers.GetFileNameOrDirectory(file))
        ' With True, the result is the folder with a trailing backslash.
        Assert.Equal(Path.GetDirectoryName(file) & "\", ScreenHelpers.GetFileNameOrDirectory(file, True))
    End Sub

    ''' <summary>
    ''' The subclass shows that the pressure setting matches on exact type, not on inheritance.
    ''' </summary>
    Private Class DerivedConvert
        Inherits UnitConvert
    End Class

    <Fact>
    Public Sub AtmPressureReachesExactTypeInNestedContainersAndDoubleBufferedIsSet()
        Using outer As New Panel
            Dim middle As New Panel, box As New GroupBox, derived As New DerivedConvert
            Dim convert = Function(t As UnitTypeEnum) New UnitConvert With {.DisplayUnitType = t}
            Dim pressure = convert(TypePressure), flow = convert(TypeFlowRate), temperature = convert(TypeTemperature)
            box.Controls.AddRange({pressure, flow})
            middle.Controls.Add(box)
            outer.Controls.AddRange({middle, temperature, derived})
            ScreenHelpers.SetAtmPressureRecursive(outer, 13.0!)
            ' The pressure and flow controls, two containers down, take 13. The temperature
            ' control and the subclass keep the default of 14.696.
            Assert.Equal({13.0!, 13.0!, 14.696!, 14.696!}, {pressure.AtmPressure, flow.AtmPressure, temperature.AtmPressure, derived.AtmPressure})
        End Using
        Using grid As New DataGridView
            ' DoubleBuffered is protected on Control, so it can only be read through reflection.
            Dim doubleBuffered = GetType(Control).GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
            ScreenHelpers.SetDoubleBuffered(grid, False)
            Assert.False(CBool(doubleBuffered.GetValue(grid)))
            ScreenHelpers.SetDoubleBuffered(grid, True)
            Assert.True(CBool(doubleBuffered.GetValue(grid)))
        End Using
    End Sub

    <Fact>
    Public Sub TextChangedOnlyOnRealChange()
        Using label As New AutoRefreshLabel
            Dim changes As Integer
            AddHandler label.TextChanged, Sub() changes += 1
            ' A new label's text is already empty, so setting it empty raises nothing.
            label.Text = ""
            Assert.Equal(0, changes)
            label.Text = "a"
            ' Setting the same text twice raises the event once.
            label.Text = "a"
            Assert.Equal(1, changes)
            label.Text = "b"
            Assert.Equal({2, "b"}, {changes, label.Text})
        End Using
    End Sub
End Class
