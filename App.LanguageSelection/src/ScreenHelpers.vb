' Holds application-wide state shared across screens: the open file path, loaded and dirty flags,
' a readings array, channel controls, a translation resource manager and a shared unit converter.
' It also offers small UI helpers. These parse text with a zero fallback, compute scroll limits,
' find child controls by name and shorten or split file paths. One more pushes an atmospheric
' pressure value down through nested containers into unit-conversion controls.
Imports UnitConversion.UnitTypeEnum

Module ScreenHelpers
#Region "Global Variables"

    Public Const MaxChannels As Integer = 30
    Public Layout As PrintLayout
    Public CurrentFilePath As String
    Public IsLoaded As Boolean
    Public IsDirty As Boolean
    Public Readings(,) As Single
    Public ScaleFactor, PressureLimit, TemperatureOffset, ElevationOffset As Single
    ''' <summary>
    ''' VB array bounds are upper limits, so this holds indices 0 through MaxChannels, which is 31
    ''' elements.
    ''' </summary>
    Public Channels(MaxChannels) As eRCM_Kernel.eRCM_KernelControl
    Public SelectedIndex, RetryCount As Integer
    Public Translations As System.Resources.ResourceManager = New  _
        System.Resources.ResourceManager("eRCM_Unit_Staging.Translate", System.Reflection.Assembly.GetExecutingAssembly())
    Public Converter As UnitConversion.UnitConvert = New UnitConversion.UnitConvert

#End Region '#Global Variables

#Region "Functions"

    Sub SetDoubleBuffered(ByVal grid As DataGridView, ByVal enabled As Boolean)
        ' DoubleBuffered is a protected member of Control, so it can only be set from outside
        ' through reflection with NonPublic binding.
        grid.GetType().GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic).SetValue(grid, enabled, Nothing)
    End Sub

    Public Function ParseFloatOrZero(ByVal text As String) As Single
        Dim result As Single
        ' Empty, Nothing or unparsable text all yield 0, so bad input cannot be told apart from a
        ' real zero.
        If Not Single.TryParse(text, result) Then
            result = 0
            ParseFloatOrZero = result
        Else
            ParseFloatOrZero = result
        End If
    End Function

    Public Function GetMaxScrollValue(ByRef scroll As ScrollBar) As Integer
        ' This is the highest Value reachable by user scrolling; for example, Maximum 100 with
        ' LargeChange 10 gives 91.
        GetMaxScrollValue = scroll.Maximum - scroll.LargeChange + 1
    End Function

    Public Function FindControlByName(ByVal parent As Control, ByVal controlName As String) As Object
        ' Only direct children are searched, not nested ones; the first exact name match wins and
        ' Nothing means no match.
        For Each child As Control In parent.Controls
            If child.Name = controlName Then
                Return child
            End If
        Next
        Return Nothing


    End Function

    Public Function ShortenPath(ByVal path As String, ByVal maxLength As Long) As String
        If Len(path) <= maxLength Then
            Return path
        Else
            Dim shortened As String = path
            Dim parts() As String = Split(path, "\")
            ' Inner segments are replaced with "..." from the second onward until the path fits.
            ' For example, "C:\Data\Runs\file.txt" with a limit of 18 becomes
            ' "C:\...\...\file.txt" at 19 characters, so the result can still exceed maxLength.
            For index As Integer = 1 To UBound(parts) - 1
                parts(index) = "..."
                shortened = Join(parts, "\")
                If Len(shortened) <= maxLength Then
                    Exit For
                End If
            Next
            Return shortened
        End If
    End Function

    Public Function GetFileNameOrDirectory(ByVal filePath As String, Optional ByVal directoryOnly As Boolean = False) As String
        If directoryOnly Then
            ' The trailing backslash lets callers append a file name directly.
            Dim info As New System.IO.FileInfo(filePath)
            Return info.DirectoryName & "\"
        Else
            Return IO.Path.GetFileName(filePath)
        End If
    End Function

    Sub SetAtmPressureRecursive(ByVal container As Control, ByVal atmPressure As Single)
        Dim i As Integer
        Dim unitControl As UnitConversion.UnitConvert

        For i = 0 To container.Controls.Count - 1
            ' The exact type test skips subclasses, and ElseIf means a matched converter's own
            ' children are never searched.
            If container.Controls(i).GetType = GetType(UnitConversion.UnitConvert) Then
                unitControl = DirectCast(container.Controls(i), UnitConversion.UnitConvert)

                If unitControl.DisplayUnitType = TypePressure Or unitControl.DisplayUnitType = TypeFlowRate Then
                    unitControl.AtmPressure = atmPressure
                End If
            ElseIf container.Controls(i).Controls.Count > 0 Then
                SetAtmPressureRecursive(container.Controls(i), atmPressure)
            End If
        Next
    End Sub

#End Region '#Functions

#Region "Auto_Generated"
    Public Structure PrintLayout
        Public AtmPressure As Single
        Public BasePressure As Single
        Public BaseTemperature As Single
        Public Labels() As LabelPair
        Public Title As String
        Public BaseTemperatureUnit As String
        Public Header As String
        Public Footer As String
        Public Caption As String
        Public AtmPressureUnit As String
        Public m_PressureUOMs, m_TemperatureUOMs, m_FuelRateUOMs, m_FlowRateUOMs, m_LoadUOM, m_AbsPressureUOMs As String
    End Structure

    Public Structure LabelPair
        Public Key As String
        Public Value As String
    End Structure

#End Region '#Auto_Generated
End Module
