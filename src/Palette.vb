Public Class Palette

    Private Sub Palette_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Reset flag when the form goes away to have a clue whether its showing or not
        b_TIA = False
    End Sub

    Private Sub Palette_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' TIA Color Chart

        Dim i As Integer

        ' horizontally
        For i = 0 To 15
            ' The header is the hex digit 0 to F, which is the first digit of the code.
            dgv.Columns.Add(i.ToString("X"), i.ToString("X"))

            With dgv.Columns(i)
                .Width = 24
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Resizable = DataGridViewTriState.False
            End With
        Next

        ' vertically
        For rowIndex As Integer = 0 To 15
            ' New rows are disabled in the designer, so these 16 rows are the whole chart and
            ' indexes 0 to 15 map straight to colors.
            dgv.Rows.Add(New DataGridViewRow())
            dgv.Rows(rowIndex).Height = 24
        Next rowIndex
        dgv.RowHeadersWidth = 60
        ' Mono has already shrunk the empty swatch to its text's width: it gets its designed width.
        lblColor.TextBox.MinimumSize = New Size(40, 0)

        ' init. colors
        SetColors(tvType)
        ' This runs after SetColors and after tvType is already set. The change handler therefore
        ' sees matching text and skips a second recolor and grid rebuild.
        MenuTV.Text = tvType

    End Sub
    Private Sub SetColors(ByVal videoType As String)
        Dim colors As String()
        If videoType = "NTSC" Then
            colors = Split(NTSC, ",")
        Else
            ' PAL
            colors = Split(PAL, ",")
        End If

        ' set color chart
        Dim clrIndex As Integer = 0
        For j As Integer = 0 To 15
            For i As Integer = 0 To 15
                ' Rows are read outer and columns inner, so entry j*16 + i fills column i of row
                ' j. Only the first 256 entries are read, so the trailing comma on the PAL list is
                ' never reached.
                Dim tempColor As String = colors(clrIndex)

                dgv(i, j).Style.BackColor = Color.FromArgb(getRed(tempColor), getGreen(tempColor), getBlue(tempColor))
                clrIndex += 1
            Next i
        Next j
    End Sub

    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick

        ' on header/empty cell deselect
        If e.ColumnIndex < 0 Or e.RowIndex < 0 Then Exit Sub

        ' The code is the column digit followed by the row digit, each one hex character because
        ' both indexes run 0 to 15. Clicking column 10, row 3 gives "A3".
        Dim strCode As String = e.ColumnIndex.ToString("X") & e.RowIndex.ToString("X")

        ' set into clipbd uncond.
        Clipboard.SetText(strCode)

        lblCode.Text = strCode
        lblColor.BackColor = dgv.Item(e.ColumnIndex, e.RowIndex).Style.BackColor
    End Sub

    'draw text per code
    Private Sub dgv_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgv.RowPostPaint
        Dim uiControl As DataGridView = DirectCast(sender, DataGridView)

        Using brush As New SolidBrush(uiControl.RowHeadersDefaultCellStyle.ForeColor)
            ' The row header shows the row index in hex, the second digit of the color code.
            Dim strColorCode As String = e.RowIndex.ToString("X")

            ' The 40-pixel offset lands the digit inside the 60-pixel row header set in Load.
            e.Graphics.DrawString(strColorCode, uiControl.Font, brush, e.RowBounds.Location.X + 40, e.RowBounds.Location.Y + 4)
        End Using
    End Sub

    Private Sub MenuTV_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTV.SelectedIndexChanged
        ' The guard skips work when the text did not actually change, including when Load sets it.
        ' When it does change, the main editor grid is rebuilt unless black-and-white mode is
        ' checked.
        If MenuTV.Text <> tvType Then

            ' set
            SetColors(MenuTV.Text)
            ' The swatch is refreshed from the current cell, which now holds the new standard's
            ' color, so it tracks the same code across standards.
            lblColor.BackColor = dgv.CurrentCell.Style.BackColor
            ' This is updated only after the comparison above, so the next change is measured
            ' against the standard now shown.
            tvType = MenuTV.Text

            ' build new colors
            Me.Refresh()

            'prevent prog restart on B/W mode
            If Not HackoMatic3.MenuEditBW.Checked Then HackoMatic3.BuildGrid(FileSize)
        End If
    End Sub

End Class
