Namespace My

    Partial Friend Class MyApplication

        Private Const LicenseKey As String = "Software\NORLETEC's eRCM Unit Staging\"

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = My.Forms.MainForm
        End Sub

        ''' <summary>
        ''' Runs before the main window is made. The kernel is resolved from the exe's resources
        ''' when eRCM_Kernel.dll is not beside the exe, so the handler is hooked before any code
        ''' that uses a kernel type.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf ResolveEmbeddedAssembly

            ' Only Accept on the notice stores LicenseAccept; any other way out ends the program.
            If Not LicenseAccepted() Then
                Using form As New LegalNoticeForm
                    form.ShowDialog()
                End Using
                e.Cancel = Not LicenseAccepted()
            End If

            InitialiseLayout()
        End Sub

        Private Function LicenseAccepted() As Boolean
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(LicenseKey)
                Return CStr(key.GetValue("LicenseAccept", "")) = "1"
            End Using
        End Function

        Private Sub InitialiseLayout()
            Dim n As Integer

            With ScreenHelpers.Layout
                ReDim .Labels(ScreenHelpers.MaxChannels)
                .m_PressureUOMs = "psiG"
                .m_AbsPressureUOMs = "psiA"
                .m_TemperatureUOMs = "° F"
                .m_FlowRateUOMs = "MMscfd"
                .m_FuelRateUOMs = "scf/hr"
                .m_LoadUOM = "HP"
                ' Atmospheric and base pressure in psiA and base temperature in ° F, as DefineUnitsForm
                ' reads them.
                .AtmPressure = 14.696
                .BasePressure = 14.696
                .BaseTemperature = 60
                .AtmPressureUnit = "psiA"
                .BaseTemperatureUnit = "° F"
            End With

            For n = 0 To ScreenHelpers.MaxChannels
                ScreenHelpers.Channels(n) = New eRCM_Kernel.eRCM_KernelControl
            Next
        End Sub

        Private Function ResolveEmbeddedAssembly(ByVal sender As Object, ByVal args As ResolveEventArgs) As Reflection.Assembly
            If New Reflection.AssemblyName(args.Name).Name <> "eRCM_Kernel" Then Return Nothing
            If EmbeddedAssemblyLoader.GetLoadedAssembly(args.Name) Is Nothing Then
                EmbeddedAssemblyLoader.LoadEmbeddedAssembly("eRCM_Kernel.dll", "eRCM_Kernel.dll")
            End If
            Return EmbeddedAssemblyLoader.GetLoadedAssembly(args.Name)
        End Function
    End Class
End Namespace
