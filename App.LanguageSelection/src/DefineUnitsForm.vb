Imports System.Drawing
Imports UnitConversion
Imports ACI_Message_Box

Public Class DefineUnitsForm

    Private Sub DefineUnitsForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Rows must exist before PopFromObject fills them.
        PopGrid()
        PopFromObject()

        With ScreenHelpers.Layout

            ucAtmPress.DisplayUnit = .AtmPressureUnit
            ucBasePress.DisplayUnit = .AtmPressureUnit
            ucBaseTemp.DisplayUnit = .BaseTemperatureUnit

            ucAtmPress.ReturnValue = .AtmPressure
            ucBasePress.ReturnValue = .BasePressure
            ucBaseTemp.ReturnValue = .BaseTemperature

        End With

        ' Handlers are attached after the stored units and values are set, so those assignments do
        ' not call them.
        AddHandler ucAtmPress.UnitsChanged, AddressOf ucGlobal_UnitsChanged
        AddHandler ucBasePress.UnitsChanged, AddressOf ucGlobal_UnitsChanged
        AddHandler ucBaseTemp.UnitsChanged, AddressOf PropertyChanged

    End Sub

    Private Sub PopGrid()

        Dim x As Integer

        With Grid1
            .Rows.Add(ScreenHelpers.MaxChannels)
            ' Widths are fractions of the grid width. With a 500-pixel grid the first three
            ' columns get 50, 70 and 50 pixels, and the path column fills the rest.
            .Columns(0).Width = CInt(.Width * 0.1)
            .Columns(1).Width = CInt(.Width * 0.14)
            .Columns(2).Width = CInt(.Width * 0.1)
            For x = 0 To .RowCount - 1
                .Item(0, x).Value = "#" & x + 1
            Next

            .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopLeft

        End With

    End Sub

    Private Sub Grid1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid1.CellContentClick
        If Grid1.CurrentCell.ColumnIndex <> 2 Then Exit Sub

        With OpenFileDialog1
            .Filter = "eRCM Viewer File (*.rvf)|*.rvf"

            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            Else
                Grid1.Item(3, Grid1.CurrentCell.RowIndex).Value = .FileName
            End If

        End With
    End Sub

    Private Sub Grid1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Grid1.DragDrop
        Dim x As Integer, y As Integer, z As Integer

        Grid1.EndEdit()
        Dim allFiles() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
        ' A path cell counts as blank when it holds "" or Nothing.
        For x = 0 To Grid1.RowCount - 1
            If Grid1.Item(3, x).Value = "" Or Grid1.Item(3, x).Value = Nothing Then
                y = x
                Exit For
            End If
        Next
        Grid1.EndEdit()
        ' Dropped .rvf files go into blank rows in drop order. Other files are skipped, and files
        ' left over when no blank row remains are ignored.
        For z = allFiles.GetLowerBound(0) To allFiles.GetUpperBound(0)
            If LCase(System.IO.Path.GetExtension(allFiles(z))) = ".rvf" Then
                For x = y To Grid1.RowCount - 1
                    'Make sure it is blank
                    If Grid1.Item(3, x).Value = "" Or Grid1.Item(3, x).Value = Nothing Then
                        Grid1.Item(3, x).Value = allFiles(z)
                        y = y + 1
                        Exit For
                    End If
                Next
            End If

        Next
        ' Dropped paths are stored at once, before Continue.
        PopToObject()
    End Sub

    Private Sub PopToObject()

        Dim x As Integer

        For x = 0 To Grid1.RowCount - 1
            ' Grid row x maps to Labels(x + 1). The grid always has the 30 rows from PopGrid, so
            ' Labels(1) to Labels(30) are used.
            With ScreenHelpers.Layout.Labels(x + 1)
                .Key = Grid1.Item(3, x).Value
                ' A blank name becomes "Unit #n" in the grid as well as in the stored label.
                If Grid1.Item(1, x).Value = "" Then
                    Grid1.Item(1, x).Value = "Unit #" & x + 1
                End If
                .Value = Grid1.Item(1, x).Value
            End With
        Next

    End Sub

    Private Sub PopFromObject()

        Dim x As Integer

        For x = 0 To Grid1.RowCount - 1
            With ScreenHelpers.Layout.Labels(x + 1)
                Grid1.Item(3, x).Value = .Key
                If .Value = "" Then
                    Grid1.Item(1, x).Value = "Unit #" & x + 1
                Else
                    Grid1.Item(1, x).Value = .Value
                End If
            End With
        Next

    End Sub

    Private Sub Grid1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Grid1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Grid1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid1.KeyDown

        Dim x As Integer, y As Integer, rCells As Integer

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            For x = 0 To Grid1.RowCount - 1
                ' Starting at column 1 keeps the "#n" labels in column 0.
                For y = 1 To Grid1.ColumnCount - 1
                    If Grid1.Item(y, x).Selected = True Then
                        Grid1.Item(y, x).Value = ""
                    End If

                Next
            Next

        End If

        If e.KeyCode = Keys.V AndAlso e.Modifiers = Keys.Control Then
            Try 'Lets add a little something to handle pasting data

                rCells = 0 'The element of the rowcells array
                ' Only tabs split the text, so a line break stays inside one field and is handled
                ' below. For "A<tab>B<CRLF>C<tab>D" pasted at row 0, column 1: row 0 gets A and B,
                ' and row 1 gets C in column 1 and D in column 2. Line breaks that end the text
                ' start no row.
                Dim rowsplit() As String = Split(Clipboard.GetText.TrimEnd(vbCrLf.ToCharArray), vbTab, , CompareMethod.Binary)
                'Try the number of selected rows - may have to expand
                For x = Grid1.CurrentRow.Index To Grid1.RowCount - 1

                    For y = Grid1.CurrentCell.ColumnIndex To Grid1.ColumnCount - 1 'Start with current column index
                        If rCells > rowsplit.GetUpperBound(0) Then Exit For 'Make sure we have available cells

                        'Make sure we don't have the newline setup
                        If rowsplit(rCells).Contains(vbCrLf) = True Then
                            'There is a funky little newline so we need to reassign the clipboard text to remove vbCrLf - aka: vbNewLine
                            Dim sValue As String
                            sValue = rowsplit(rCells)
                            sValue = sValue.Substring(0, sValue.IndexOf(vbCrLf))
                            'Lets paste it then?
                            Grid1.Item(y, x).Value = sValue

                            sValue = rowsplit(rCells)
                            sValue = sValue.Substring(sValue.IndexOf(vbLf), sValue.Length - sValue.IndexOf(vbLf))
                            'Lets do a check to see if we have enough rows in table to work with - if not then don't paste
                            If x + 1 > Grid1.RowCount - 1 Then Exit For

                            Grid1.Item(1, x + 1).Value = sValue.Replace(vbLf, "")
                            rCells = rCells + 1

                            'Update Grid1 so that when you paste it paste on the correct line
                            Grid1.CurrentCell = Grid1.Item(2, x)
                            Exit For
                        Else

                            Grid1.Item(y, x).Value = rowsplit(rCells)
                            rCells = rCells + 1
                        End If

                    Next
                Next
            Catch ex As Exception
                Dim oACI As New ACIMsgBox
                oACI.Display("An error occured pasteing data from the clipboard. Make sure values are both numeric and tab separated then try again.", MsgBoxStyle.OkOnly, Translations.GetString("sMsgBoxTitle"), "", Translations.GetString("sOk"), "", Nothing, Nothing)

            End Try
        End If
        IsLoaded = True

    End Sub

    ''' <summary>
    ''' Both pressure controls always share one unit, which is why only the ucAtmPress unit is saved
    ''' into AtmPressureUnit.
    ''' </summary>
    Private Sub ucGlobal_UnitsChanged(ByVal sender As Object)

        If sender Is ucAtmPress Then
            ucBasePress.DisplayUnit = ucAtmPress.DisplayUnit
        Else
            ucAtmPress.DisplayUnit = ucBasePress.DisplayUnit
        End If

        'Remember to set modify flags so user can save unit conversion changes
        IsDirty = True
    End Sub

    Private Sub cmdContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContinue.Click

        ' Grid edits are copied into Labels first so the save includes them.
        PopToObject()

        With ScreenHelpers.Layout
            .AtmPressure = ucAtmPress.ReturnValue
            .BasePressure = ucBasePress.ReturnValue
            .BaseTemperature = ucBaseTemp.ReturnValue

            .BaseTemperatureUnit = ucBaseTemp.DisplayUnit
            .AtmPressureUnit = ucAtmPress.DisplayUnit
        End With

        If ScreenHelpers.IsDirty = True Then
            My.Forms.MainForm.SaveEnergyWaveFile()
            ScreenHelpers.IsDirty = False
        End If

        Me.Close()

    End Sub

    Private Sub PropertyChanged(ByVal sender As System.Object)
        IsDirty = True
    End Sub

    Private Sub ucGlobal_EnterKeyPressed(ByVal sender As Object) Handles ucBaseTemp.EnterKeyPressed, ucBasePress.EnterKeyPressed, ucAtmPress.EnterKeyPressed
        ' Enter moves to the next control in tab order, wrapping after the last.
        Me.SelectNextControl(CType(sender, UnitConvert), True, True, True, True)
    End Sub

    ''' <summary>
    ''' Nothing becomes "" so later comparisons with "" see an empty string.
    ''' </summary>
    Private Sub Grid1_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid1.CellEndEdit
        'Adding this check to remove the null error
        If Grid1.Item(e.ColumnIndex, e.RowIndex).Value = Nothing Then Grid1.Item(e.ColumnIndex, e.RowIndex).Value = ""

    End Sub
End Class
