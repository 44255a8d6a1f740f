' Shows a binary file's bytes as grid rows, one row per byte: eight pixel cells for the bits, a
' bit-code string in column 8 and a two-digit hex code in column 9. Open and Reload fill the
' shared Bin array and BuildGrid draws it, while any edit to a cell goes through CellValueChanged
' and is stored back into Bin, which Save writes out whole. The b_loaded flag silences
' CellValueChanged while BuildGrid fills cells or while one code column is being derived from the
' other. prevValue carries a cell's text from before an edit so that rejected text can be put
' back. Window geometry, the black-and-white choice and the emulator path are read from the
' registry in Load and written back in FormClosing.
Imports System.IO

Public Class HackoMatic3
    Dim OpenDialog As New OpenFileDialog
    Dim EmuOpenDialog As New OpenFileDialog
    Dim SaveDialog As New SaveFileDialog
    ''' <summary>
    ''' False until Load finishes. BuildGrid and CellValueChanged also clear it while they write
    ''' cells, so the CellValueChanged events those writes raise return at once.
    ''' </summary>
    Dim b_loaded As Boolean = False
    ''' <summary>
    ''' Holds the bit-code or hex text of a cell from before the latest edit or paste.
    ''' CellValueChanged writes it back when the new text is rejected.
    ''' </summary>
    Dim prevValue As String = ""
#Region "Application Setup"

    Private Sub HackoMatic3_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveRegistrySettings()
    End Sub
    ''' <summary>
    ''' Builds ten columns, where 0–7 are pixels, 8 holds the bit code and 9 holds the hex code. It
    ''' then makes sure the registry key exists before reading it, and sets b_loaded only at the end
    ''' so that no cell event acts during setup.
    ''' </summary>
    Private Sub HackoMatic3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim x As Int32
        dgv.Hide()
        ' Column 0 shows the most significant bit and column 7 the least, matching the 2^(7-mybit)
        ' mask in BuildGrid.
        For x = 0 To 9
            dgv.Columns.Add(x.ToString, x.ToString)
            dgv.Columns(x).Width = 20
            dgv.Columns(x).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgv.Columns(x).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgv.Columns(x).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        dgv.Columns(8).Width = 80
        dgv.Columns(8).HeaderText = "  bit code"
        dgv.Columns(9).Width = 40
        dgv.Columns(9).HeaderText = "hex code"
        dgv.RowHeadersWidth = 80
        dgv.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Me.Text = TITLE
        With OpenDialog
            .Filter = "Binary files (*.bin)|*.bin|All files (*.*)|*.*"
            .FilterIndex = 1
        End With
        With SaveDialog
            .Filter = "Binary files (*.bin)|*.bin|All files (*.*)|*.*"
            .FilterIndex = 1
        End With
        With EmuOpenDialog
            .Filter = "Executables (*.exe,*.com,*.bat)|*.exe;*.com;*.bat|All files (*.*)|*.*"
            .FilterIndex = 1
        End With
        ' On a first run the key is missing, so it is created with defaults and then read like any
        ' other run.
        If Not CheckForRegistrySettings() Then
            CreateInitialRegistry()
        End If
        GetRegistrySettings()
        Me.SetScrollState(ScrollStateAutoScrolling, True)
        ' Mono sizes a menu text box by its text: the empty search box keeps its designed width.
        txtSearch.TextBox.MinimumSize = txtSearch.Size
        ' tvType is passed to GetColorfromCode whenever a set bit is drawn in colour.
        tvType = "NTSC"
        SetupArrays()
        b_loaded = True
    End Sub
#End Region
#Region "File Menu Handling"
    Private Sub MenuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileOpen.Click
        If OpenDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Larger files are rejected; the open file keeps its name, size and bytes.
            If New FileInfo(OpenDialog.FileName).Length > MaxFileSize Then
                MessageBox.Show("File is too large!")
            Else
                ' FileSize is taken from disk, so it equals the length of the Bin just read.
                ' BuildGrid uses it as the row count.
                FileName = OpenDialog.FileName
                FileSize = New FileInfo(FileName).Length
                Bin = File.ReadAllBytes(FileName)
                ' The new bytes are not flipped.
                MenuEditFlip.Checked = False
                OpenDialog.Title = TITLE
                StatBar.Items(0).Text = FileSize.ToString & " bytes"
                ' An unusual size only puts a warning on the status bar; the file is still loaded
                ' and shown.
                If FileSize <> 2048 And FileSize <> 4096 And FileSize <> 8192 And FileSize <> 10495 And FileSize <> 12288 And FileSize <> 16384 And FileSize <> 32768 Then
                    StatBar.Items(2).Text = "FILE SIZE WARNING!! The file size doesn't match any Atari 2600 cart size (2, 4, 8 10, 12, 16 or 32 KB) It's probably not an Atari 2600 ROM."
                End If
                BuildGrid(FileSize)
                MenuEmuLaunch.Enabled = True
                MenuEditCopy.Enabled = True
                MenuEditPaste.Enabled = True
                MenuEditFlip.Enabled = True
                MenuEditTIANTSC.Enabled = True
                MenuFileSave.Enabled = True
                MenuFileSaveAs.Enabled = True
                MenuSearch.Visible = True
                txtSearch.Visible = True
                ReloadToolStripMenuItem.Visible = True
            End If
        End If
        ' This runs even when the dialog is cancelled, so the title keeps showing the current
        ' file.
        Me.Text = TITLE & " " & FileName
    End Sub
    ''' <summary>
    ''' When SaveAs is 1, the user picks a new name; any other value writes to the current FileName.
    ''' With the .bin filter, "game" becomes "game.bin". A name shorter than four characters, such
    ''' as "a", always gets ".bin" whatever the filter.
    ''' </summary>
    Private Sub Save(ByVal SaveAs As Byte)
        If SaveAs = 1 Then
            If SaveDialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then Return
            FileName = SaveDialog.FileName
            If Len(FileName) >= 4 Then
                If SaveDialog.FilterIndex = 1 And LCase(Strings.Right(FileName, 4)) <> ".bin" Then FileName = FileName & ".bin"
            Else
                FileName = FileName & ".bin"
            End If
        End If
        ' If the file is flipped, answering Yes reverses Bin back and rebuilds the grid before
        ' writing. Answering No writes the bytes in reversed order.
        If MenuEditFlip.Checked Then
            If MessageBox.Show("Warning! The file has been flipped. Do you want to flip the file back before saving?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                MenuEditFlip.Checked = False
                Flip()
            End If
        End If
        ' Bin already holds every grid edit, because CellValueChanged stores each changed byte as
        ' it happens.
        File.WriteAllBytes(FileName, Bin)
        Me.Text = TITLE & " " & FileName
    End Sub

    Private Sub MenuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileSave.Click
        Save(0)
    End Sub

    Private Sub MenuFileSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileSaveAs.Click
        Save(1)
    End Sub

    Private Sub MenuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileExit.Click
        Me.Close()
    End Sub
#End Region
#Region "Edit Menu Handling"
    Private Sub MenuEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditPaste.Click
        ' Mono writes an open editor's old text back when the cell is left.
        dgv.EndEdit()
        ' A wrong value gets this cell's own value back, as in a double-click paste.
        prevValue = CStr(dgv.CurrentCell.Value)
        ' On columns 8 and 9 the pasted text goes through the length and hex checks in
        ' CellValueChanged.
        dgv.CurrentCell.Value = Clipboard.GetText
    End Sub

    Private Sub MenuEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditCopy.Click
        ' Pixel cells hold no value to copy.
        If dgv.CurrentCell.Value IsNot Nothing Then Clipboard.SetText(dgv.CurrentCell.Value.ToString)
    End Sub
    ''' <summary>
    ''' Reverses the order of the bytes, not the bits inside them: 01 02 03 becomes 03 02 01. The
    ''' grid is then redrawn so that row 0 shows the old last byte.
    ''' </summary>
    Private Sub Flip()
        Array.Reverse(Bin)
        BuildGrid(FileSize)
    End Sub
    Private Sub MenuEditFlip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditFlip.Click
        Flip()
    End Sub
#End Region
#Region "Emulate Menu Handling"
    Private Sub MenuEmuSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEmuSelect.Click
        If EmuOpenDialog.ShowDialog = Windows.Forms.DialogResult.OK Then EmuPath = EmuOpenDialog.FileName
    End Sub

    Private Sub MenuEmuLaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEmuLaunch.Click
        ' The ROM path is split at its last backslash. For example, "C:\roms\game.bin" gives
        ' FileOnly "game.bin" and FileFolder "C:\roms\". The emulator runs in that folder with the
        ' quoted file name as its argument.
        If File.Exists(EmuPath) Then
            Dim FileParts As String() = FileName.Split("\"c)
            Dim FileOnly As String = FileParts(UBound(FileParts, 1))
            Dim FileFolder As String = FileName.Replace(FileOnly, "")
            Dim myProcess As Process
            myProcess = New Process
            myProcess.StartInfo.WorkingDirectory = FileFolder
            myProcess.StartInfo.FileName = EmuPath
            myProcess.StartInfo.Arguments = """" & FileOnly & """"
            myProcess.Start()
        Else
            MessageBox.Show("Could not locate " & EmuPath, "Missing emulator", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
#End Region
#Region "Help Menu Handling"
    Private Sub MenuHelpReadme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHelpReadme.Click
        ' The readme is looked for in g_StartDir. Disposing the Process object after Start does
        ' not stop the program it launched.
        If File.Exists(g_StartDir & "\readme.txt") Then
            Dim openReadme As New Process
            openReadme.StartInfo.WorkingDirectory = g_StartDir
            openReadme.StartInfo.FileName = "readme.txt"
            openReadme.Start()
            openReadme.Dispose()
        Else
            MessageBox.Show("Couldn't locate a readme")
        End If
    End Sub

    Private Sub MenuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHelpAbout.Click
        MessageBox.Show(TITLE & " © 2006 Alex Sample" & vbCrLf & "Loosely based on Hack-o-Matic ][ © Chris Example 2003 and Hack-O-Matic by Pat Placeholder")
    End Sub
#End Region

    ''' <summary>
    ''' Set by MenuEditTIA_Click. While b_TIA is True, further clicks open no second palette window.
    ''' </summary>
    Dim TIA As Palette
    Private Sub MenuEditTIA_Click(sender As System.Object, e As System.EventArgs) Handles MenuEditTIANTSC.Click
        If Not b_TIA Then
            TIA = New Palette
            ' The position is set after Show, 60 and 380 pixels from the main form's top-left
            ' corner.
            TIA.Show(Me)
            TIA.Top = Me.Top + 60
            TIA.Left = Me.Left + 380
            b_TIA = True
        End If
    End Sub
    Private Sub MenuEditBW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditBW.Click
        ' Toggling the mode redraws every row, so set bits become black or take their palette
        ' colour.
        If MenuEditBW.Checked Then MenuEditBW.Checked = False Else MenuEditBW.Checked = True
        BuildGrid(FileSize)
    End Sub
#Region "Rebuild the grid at every file open"
    ''' <summary>
    ''' First makes the row count equal totalbytes by adding rows or removing them from the end,
    ''' then paints row r from Bin(r). Bin must hold at least totalbytes bytes. For example, byte
    ''' &amp;HA5 (10100101) colours columns 0, 2, 5 and 7, and gives bit code "10100101" and hex
    ''' "A5".
    ''' </summary>
    Public Sub BuildGrid(ByVal totalbytes As Integer)
        ' An empty file, or a call before any file is open, leaves the grid as it was.
        If totalbytes < 1 Then Return
        Dim mydigit As Integer = 0
        Dim vbitcode As String = ""
        Dim hexcode As String = ""
        b_loaded = False
        lblLoading.Visible = True
        ProgressBar1.Visible = True
        lblLoading.Text = "Setting up grid"
        StatBar.Refresh()
        If dgv.Rows.Count < totalbytes Then
            dgv.Rows.Add(totalbytes - dgv.Rows.Count)
        End If
        If dgv.Rows.Count > totalbytes Then
            ProgressBar1.Minimum = totalbytes
            ProgressBar1.Maximum = dgv.Rows.Count - 1
            ' Rows are removed from the last one backwards so that the indexes still to be removed
            ' stay valid. The progress bar counts down from the last index to totalbytes.
            For x As Integer = dgv.Rows.Count - 1 To totalbytes Step -1
                dgv.Rows.RemoveAt(x)
                ProgressBar1.Value = x
            Next
        End If
        lblLoading.Text = "Loading grid..."
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = totalbytes + 1
        StatBar.Refresh()
        For Rowscan As Integer = 0 To totalbytes - 1
            For mybit As Integer = 0 To 7 'all colums
                Dim cell As DataGridViewCell = dgv.Item(mybit, Rowscan)
                If (Bin(mydigit) And 2 ^ (7 - mybit)) > 0 Then
                    If MenuEditBW.Checked Then
                        cell.Style.BackColor = Color.Black
                    Else
                        ' The colour comes from the whole byte, so every set bit in a row shares
                        ' one colour.
                        cell.Style.BackColor = GetColorfromCode(Bin(mydigit), tvType)
                    End If
                    cell.Tag = "1"
                Else 'Make it white
                    cell.Style.BackColor = Color.White
                    cell.Tag = "0"
                End If
                vbitcode = vbitcode & cell.Tag
                hexcode = Bin(mydigit).ToString("X")
                ' Pads one digit, so 5 becomes "05". Column 9 therefore always holds two
                ' characters, which the length check in CellValueChanged requires.
                If hexcode.Length = 1 Then hexcode = "0" & hexcode
            Next
            dgv.Item(8, Rowscan).Value = vbitcode
            dgv.Item(9, Rowscan).Value = hexcode
            mydigit = mydigit + 1
            ProgressBar1.Value = mydigit
            vbitcode = ""
        Next
        ProgressBar1.Visible = False
        lblLoading.Visible = False
        dgv.Show()
        ' Mono does not repaint a cell whose style alone changed.
        dgv.Refresh()
        ' Mono keeps an open editor's old text; it takes the rebuilt value here.
        dgv.RefreshEdit()
        lblAddress.Visible = True
        b_loaded = True
    End Sub
#End Region

    ''' <summary>
    ''' The found row is selected in the hex column. Because Search starts after the current row,
    ''' searching again finds the next match.
    ''' </summary>
    Private Sub MenuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSearch.Click
        Dim i As Integer = Search(txtSearch.Text)
        If i = -1 Then
            MessageBox.Show("End of file reached", "Searching...", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            dgv.CurrentCell = dgv.Item(9, i)
        End If
    End Sub
    ''' <summary>
    ''' Only the first two characters are used; the text box is limited to two. Text that is no hex
    ''' number, such as an empty box, finds nothing. The search starts on the row after the current
    ''' one, except at row 0, which is itself searched.
    ''' </summary>
    Private Function Search(ByVal input As String) As Integer
        input = Strings.Left(input, 2)
        If Not Integer.TryParse(input, System.Globalization.NumberStyles.HexNumber, Nothing, 0) Then Return -1
        input = HextoNum(input)
        Dim mycellrowindex As Integer = dgv.CurrentCell.RowIndex
        If mycellrowindex <> 0 Then mycellrowindex = mycellrowindex + 1
        ' The loop runs one step past the last index so that reaching the end returns -1 instead
        ' of wrapping to the start.
        For i As Integer = mycellrowindex To Bin.Length
            If i = Bin.Length Then
                Return -1
            ElseIf Bin(i) = input Then
                Return i
            End If
        Next
    End Function

    Private Sub ReloadToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ReloadToolStripMenuItem.Click
        ' The file is read again, but the grid is rebuilt with the FileSize recorded at Open.
        Bin = IO.File.ReadAllBytes(FileName)
        ' The bytes from disk are not flipped.
        MenuEditFlip.Checked = False
        BuildGrid(FileSize)
    End Sub
#Region "DataGridView Handling"
    Private Sub dgv_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgv.CellBeginEdit
        ' Pixel cells cannot be typed into; they change only by a mouse click in
        ' dgv_CellMouseClick.
        If e.ColumnIndex < 8 Then
            e.Cancel = True
            Return
        End If
    End Sub
    ''' <summary>
    ''' Toggles one pixel between white and black and writes the new bit string to column 8. That
    ''' write raises CellValueChanged, which updates the hex code, recolours the row and stores the
    ''' byte in Bin. For example, clicking column 3 of "00000000" gives "00010000" and hex "10".
    ''' </summary>
    Private Sub dgv_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.CellMouseClick
        If e.ColumnIndex > -1 And e.ColumnIndex < 8 And e.RowIndex > -1 Then
            Dim myChar As String
            Dim myCode As String = ""
            Dim bits(7) As Char
            bits = dgv.Item(8, e.RowIndex).Value.ToString
            ' Any non-white cell counts as set, so a palette-coloured pixel becomes white when
            ' clicked.
            If dgv.Item(e.ColumnIndex, e.RowIndex).Style.BackColor <> Color.White Then
                dgv.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White 'User has clicked a cell. If black, make it white and change the bit to 0
                myChar = "0"
            Else
                dgv.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.Black 'User has clicked a cell. If white, make it black and change the bit to 1
                myChar = "1"
            End If
            bits(e.ColumnIndex) = CChar(myChar)
            For x As Integer = 0 To 7
                myCode = myCode & bits(x)
            Next
            dgv.Item(8, e.RowIndex).Value = myCode
        End If
    End Sub
    Private Sub dgv_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        ' Pasting by double-click works only on the hex column; header clicks, which have row -1,
        ' are ignored.
        If e.ColumnIndex = 9 And e.RowIndex > -1 Then
            dgv.EndEdit()
            ' A pasted value goes through the same two-character check in CellValueChanged, and a
            ' wrong one gets this cell's own value back.
            prevValue = dgv.Item(e.ColumnIndex, e.RowIndex).Value.ToString
            dgv.Item(e.ColumnIndex, e.RowIndex).Value = Clipboard.GetText
        End If
    End Sub
    ''' <summary>
    ''' This keeps the cell's value from before the edit is committed. CellValueChanged puts it back
    ''' when the new text has the wrong length or is not hex.
    ''' </summary>
    Private Sub dgv_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgv.CellValidating
        ' Only the two code columns record prevValue; pixel columns leave it unchanged.
        Select Case e.ColumnIndex
            Case 8
                prevValue = dgv.Item(8, e.RowIndex).Value.ToString
            Case 9
                prevValue = dgv.Item(9, e.RowIndex).Value.ToString
        End Select
    End Sub
    ''' <summary>
    ''' A valid bit code writes the hex code, and a valid hex code writes the bit code. b_loaded is
    ''' cleared first, so the nested event returns at once. The row is then recoloured from column 8
    ''' and Bin(row) is set from column 9. For example, typing "3C" gives "00111100", colours
    ''' columns 2–5 and stores &amp;H3C.
    ''' </summary>
    Private Sub dgv_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellValueChanged
        If Not b_loaded Then Return
        Dim myArr(7) As Char
        Select Case e.ColumnIndex
            Case 8 'binary code change
                ' An eight-character text is converted by ConvertBinarytoHex; any other length is
                ' replaced by prevValue.
                If dgv.Item(8, e.RowIndex).Value.ToString.Length = 8 Then
                    b_loaded = False
                    dgv.Item(9, e.RowIndex).Value = FunctionLibrary.ConvertBinarytoHex(dgv.Item(8, e.RowIndex).Value)
                Else
                    'Not the right length
                    dgv.Item(8, e.RowIndex).Value = prevValue
                    Return
                End If
            Case 9 'hex code change
                Dim myNum As Integer
                If dgv.Item(9, e.RowIndex).Value.ToString.Length = 2 AndAlso Integer.TryParse(dgv.Item(9, e.RowIndex).Value, System.Globalization.NumberStyles.HexNumber, Nothing, myNum) Then
                    b_loaded = False
                    dgv.Item(8, e.RowIndex).Value = FunctionLibrary.ConvertNumbertoBinary(myNum)
                Else
                    'Not the right length, or not hex
                    dgv.Item(9, e.RowIndex).Value = prevValue
                    Return
                End If
        End Select
        ' The pixels are repainted from the bit code, which by now matches the hex code in either
        ' case.
        myArr = dgv.Item(8, e.RowIndex).Value
        For mybit As Integer = 0 To 7 'all colums
            If myArr(mybit) = "1" Then
                If MenuEditBW.Checked Then
                    dgv.Item(mybit, e.RowIndex).Style.BackColor = Color.Black
                Else
                    dgv.Item(mybit, e.RowIndex).Style.BackColor = FunctionLibrary.GetColorfromCode(Integer.Parse(dgv.Item(9, e.RowIndex).Value, System.Globalization.NumberStyles.HexNumber), tvType)
                End If
                dgv.Item(mybit, e.RowIndex).Tag = "1"
            Else
                dgv.Item(mybit, e.RowIndex).Style.BackColor = Color.White
                dgv.Item(mybit, e.RowIndex).Tag = "0"
            End If
        Next
        ' The row index is the byte offset, so each edit lands at the same position in Bin.
        Bin(e.RowIndex) = Int32.Parse(dgv.Item(9, e.RowIndex).Value, System.Globalization.NumberStyles.HexNumber)
        b_loaded = True
    End Sub
    ''' <summary>
    ''' Draws each row's index in its header as a four-digit hex address; row 255, for example,
    ''' shows "00FF". Addresses of 65536 and above print five or more digits without padding.
    ''' </summary>
    Private Sub dgv_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgv.RowPostPaint
        Dim dataGridView As DataGridView = CType(sender, DataGridView)
        Using headerBrush As SolidBrush = New SolidBrush(dataGridView.RowHeadersDefaultCellStyle.ForeColor)
            Dim myString As String = e.RowIndex.ToString("X")
            Select Case myString.Length
                Case 1
                    myString = "000" & myString
                Case 2
                    myString = "00" & myString
                Case 3
                    myString = "0" & myString
            End Select
            e.Graphics.DrawString(myString, dataGridView.Font, headerBrush, e.RowBounds.Location.X + 40, e.RowBounds.Location.Y + 4)
        End Using
    End Sub
#End Region
#Region "Registry"
    ''' <summary>
    ''' Returns True when a subkey of HKLM\Software matches the product name, ignoring case.
    ''' </summary>
    Public Function CheckForRegistrySettings() As Boolean
        Dim had As Boolean = True
        Dim hklm As Microsoft.Win32.RegistryKey
        ' Reading needs no write access, which a user without administrator rights lacks.
        hklm = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software")
        Dim subKeyNames As String()
        subKeyNames = hklm.GetSubKeyNames
        hklm.Close()
        ' The settings key is found by the product name under HKLM\Software, in any case.
        Dim sIdx As Integer = Array.FindIndex(subKeyNames, Function(n) String.Equals(n, System.Windows.Forms.Application.ProductName, StringComparison.OrdinalIgnoreCase))
        If sIdx < 0 Then had = False
        Return had
    End Function
    ''' <summary>
    ''' Needs write access to HKLM. Any failure shows a message and leaves the key absent or partly
    ''' filled. The defaults are position 0,0, the current size, an empty emulator path and BW
    ''' "True".
    ''' </summary>
    Public Sub CreateInitialRegistry()
        Dim hklm As Microsoft.Win32.RegistryKey
        Try
            hklm = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software", True)
            hklm.CreateSubKey(System.Windows.Forms.Application.ProductName).Close()
            hklm.Close()
            hklm = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\" & System.Windows.Forms.Application.ProductName, True)
            hklm.SetValue("Left", 0)
            hklm.SetValue("Top", 0)
            hklm.SetValue("Width", Me.Width)
            hklm.SetValue("Height", Me.Height)
            hklm.SetValue("Emulator Path", "")
            hklm.SetValue("BW", "True")
            hklm.SetValue("Version", String.Format("Version {0}", My.Application.Info.Version.ToString))
            hklm.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & "Try using regedit to remove HKLM\Software\" & Application.ProductName, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Sub GetRegistrySettings()
        Dim hklm As Microsoft.Win32.RegistryKey
        Try
            ' Opened read only, as in CheckForRegistrySettings.
            hklm = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\" & System.Windows.Forms.Application.ProductName)
            Me.Left = CInt(hklm.GetValue("Left"))
            Me.Top = CInt(hklm.GetValue("Top"))
            Me.Width = CInt(hklm.GetValue("Width"))
            Me.Height = CInt(hklm.GetValue("Height"))
            ' BW is first stored as the text "True", and SaveRegistrySettings later stores a
            ' Boolean as its text form. CBool reads either.
            MenuEditBW.Checked = CBool(hklm.GetValue("BW"))
            EmuPath = CStr(hklm.GetValue("Emulator Path"))
            hklm.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & "Try using regedit to remove HKLM\Software\" & Application.ProductName, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on closing. If the write fails, for example for lack of rights, a message appears and
    ''' the form still closes.
    ''' </summary>
    Public Sub SaveRegistrySettings()
        Dim hklm As Microsoft.Win32.RegistryKey
        Try
            hklm = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\" & System.Windows.Forms.Application.ProductName, True)
            hklm.SetValue("Left", Me.Left)
            hklm.SetValue("Top", Me.Top)
            hklm.SetValue("Width", Me.Width)
            hklm.SetValue("Height", Me.Height)
            hklm.SetValue("Emulator Path", EmuPath)
            hklm.SetValue("BW", MenuEditBW.Checked)
            hklm.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & "Try using regedit to remove HKLM\Software\" & Application.ProductName, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        With e
            Dim kc As Integer = AscW(.KeyChar)
            ' Allows hex digits in either case, a dot and backspace; any other key is replaced by
            ' Chr(0). A dot passes here, but it makes the text non-hex, so Search then finds
            ' nothing.
            If kc = 46 Or kc = 8 Then
                'proceed if dot or backspace
            ElseIf "0123456789ABCDEF".Contains(UCase(e.KeyChar)) Then
                'proceed if a number
            Else
                e.KeyChar = Chr(0)
            End If
        End With
    End Sub
End Class
