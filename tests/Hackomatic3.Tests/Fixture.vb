' Reaches the main window as the program makes it, past the file dialogs that a test cannot drive.
Friend Module Fixture

    ' My.Forms' default instance: the one that My.Application starts and Palette reaches, shown so
    ' that its Load has run.
    Function MainWindow() As HackoMatic3
        Dim window = Global.Hackomatic3.My.MyProject.Forms.HackoMatic3
        If Not window.Visible Then
            window.Show()
            ' Mono finalizes what is left at its end, after Windows Forms has gone, and fails.
            AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() window.Dispose()
        End If
        Return window
    End Function

    ' Does what File > Open does once its dialog has named a file: here a new file of these bytes.
    Function OpenFile(ParamArray bytes() As Byte) As HackoMatic3
        Dim window = MainWindow()
        FileName = Path.GetTempFileName()
        File.WriteAllBytes(FileName, bytes)
        FileSize = bytes.Length
        Bin = File.ReadAllBytes(FileName)
        window.BuildGrid(FileSize)
        For Each item As ToolStripItem In {window.MenuEmuLaunch, window.MenuEditCopy, window.MenuEditPaste, window.MenuEditFlip, window.MenuEditTIANTSC, window.MenuFileSave, window.MenuFileSaveAs, window.MenuSearch, window.txtSearch, window.ReloadToolStripMenuItem}
            item.Enabled = True
            item.Visible = True
        Next
        ' A test that failed half-way through a flip must not leave Save asking to flip back.
        window.MenuEditFlip.Checked = False
        Return window
    End Function

    ' Runs an action and answers the windows that it opens over the main one, as a user would: a
    ' file dialog takes this file's name and Open, a message box OK.
    Sub Answering(name As String, action As Action)
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick, Sub()
                                    For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                                        Dim controls = dialog.Controls.Cast(Of Control)()
                                        For Each box In controls.OfType(Of ComboBox)().Where(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                            box.Text = name
                                        Next
                                        controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "OK").PerformClick()
                                    Next
                                End Sub
        answer.Start()
        Try
            action()
        Finally
            answer.Dispose()
        End Try
    End Sub

    ' Types text into a grid cell and leaves the cell, which validates and commits it.
    Sub Type(grid As DataGridView, column As Integer, row As Integer, text As String)
        grid.CurrentCell = grid(column, row)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.CurrentCell = grid(If(column = 8, 9, 8), row)
    End Sub

    ' Raises an event as a click or a key does, through the control's protected On... method.
    Sub Raise(target As Object, method As String, e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {e})
    End Sub

    Function LeftClick(column As Integer, row As Integer) As DataGridViewCellMouseEventArgs
        Return New DataGridViewCellMouseEventArgs(column, row, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Function

End Module
