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
        Dim tmpString As Array
        If videoType = "NTSC" Then
            tmpString = Split("000000,444400,702800,841800,880000,78005C,480078,140084,000088,00187C,002C5C,003C2C,003C00,143800,2C3000,442800,000000,444400,702800,841800,880000,78005C,480078,140084,000088,00187C,002C5C,003C2C,003C00,143800,2C3000,442800,404040,646410,844414,983418,9c2020,8c2074,602090,302098,1c209c,1c3890,1c4c78,1c5c48,205c20,345c1c,4c501c,644818,404040,646410,844414,983418,9c2020,8c2074,602090,302098,1c209c,1c3890,1c4c78,1c5c48,205c20,345c1c,4c501c,644818,6c6c6c,848424,985c28,ac5030,b03c3c,a03c88,783ca4,4c3cac,3840b0,3854a8,386890,387c64,407c40,507c38,687034,846830,6c6c6c,848424,985c28,ac5030,b03c3c,a03c88,783ca4,4c3cac,3840b0,3854a8,386890,387c64,407c40,507c38,687034,846830,909090,a0a034,ac783c,c06848,c05858,b0589c,8c58b8,6858c0,505cc0,5070bc,5084ac,509c80,5c9c5c,6c9850,848c4c,a08444,909090,a0a034,ac783c,c06848,c05858,b0589c,8c58b8,6858c0,505cc0,5070bc,5084ac,509c80,5c9c5c,6c9850,848c4c,a08444,b0b0b0,b8b840,bc8c4c,d0805c,d07070,c070b0,a070cc,7c70d0,6874d0,6888cc,689cc0,68b494,74b474,84b468,9ca864,b89c58,b0b0b0,b8b840,bc8c4c,d0805c,d07070,c070b0,a070cc,7c70d0,6874d0,6888cc,689cc0,68b494,74b474,84b468,9ca864,b89c58,c8c8c8,d0d050,cca05c,e09470,e08888,d084c0,b484dc,9488e0,7c8ce0,7c9cdc,7cb4d4,7cd0ac,8cd08c,9ccc7c,b4c078,d0b46c,c8c8c8,d0d050,cca05c,e09470,e08888,d084c0,b484dc,9488e0,7c8ce0,7c9cdc,7cb4d4,7cd0ac,8cd08c,9ccc7c,b4c078,d0b46c,dcdcdc,e8e85c,dcb468,eca880,eca0a0,dc9cd0,c49cec,a8a0ec,90a4ec,90b4ec,90cce8,90e4c0,a4e4a4,b4e490,ccd488,e8cc7c,dcdcdc,e8e85c,dcb468,eca880,eca0a0,dc9cd0,c49cec,a8a0ec,90a4ec,90b4ec,90cce8,90e4c0,a4e4a4,b4e490,ccd488,e8cc7c,ececec,fcfc68,ecc878,fcbc94,fcb4b4,ecb0e0,d4b0fc,bcb4fc,a4b8fc,a4c8fc,a4e0fc,a4fcd4,b8fcb8,c8fca4,e0ec9c,fce08c,ececec,fcfc68,ecc878,fcbc94,fcb4b4,ecb0e0,d4b0fc,bcb4fc,a4b8fc,a4c8fc,a4e0fc,a4fcd4,b8fcb8,c8fca4,e0ec9c,fce08c", ",")
        Else
            ' PAL
            tmpString = Split("000000,000000,805800,445c00,703400,006414,700014,005c5c,70005c,003c70,580070,002070,3c0080,000088,000000,000000,000000,000000,805800,445c00,703400,006414,700014,005c5c,70005c,003c70,580070,002070,3c0080,000088,000000,000000,282828,282828,947020,5c7820,885020,208034,882034,207474,842074,1c5888,6c2088,1c3c88,542094,20209c,282828,282828,282828,282828,947020,5c7820,885020,208034,882034,207474,842074,1c5888,6c2088,1c3c88,542094,20209c,282828,282828,505050,505050,a8843c,74903c,a0683c,3c9850,a03c50,3c8c8c,943c88,3874a0,803ca0,3858a0,6c3ca8,3c3cb0,505050,505050,505050,505050,a8843c,74903c,a0683c,3c9850,a03c50,3c8c8c,943c88,3874a0,803ca0,3858a0,6c3ca8,3c3cb0,505050,505050,747474,747474,bc9c58,8cac58,b48458,58b06c,b4586c,58a4a4,a8589c,508cb4,9458b4,5074b4,8058bc,5858c0,747474,747474,747474,747474,bc9c58,8cac58,b48458,58b06c,b4586c,58a4a4,a8589c,508cb4,9458b4,5074b4,8058bc,5858c0,747474,747474,949494,949494,ccac70,a0c070,c89870,70c484,c87084,70b8b8,b470b0,68a4c8,a470c8,6888c8,9470cc,7070d0,949494,949494,949494,949494,ccac70,a0c070,c89870,70c484,c87084,70b8b8,b470b0,68a4c8,a470c8,6888c8,9470cc,7070d0,949494,949494,b4b4b4,b4b4b4,dcc084,b0d484,dcac84,84d89c,dc849c,84c8c8,c484c0,7cb8dc,b484dc,7ca0dc,a884dc,8484e0,b4b4b4,b4b4b4,b4b4b4,b4b4b4,dcc084,b0d484,dcac84,84d89c,dc849c,84c8c8,c484c0,7cb8dc,b484dc,7ca0dc,a884dc,8484e0,b4b4b4,b4b4b4,d0d0d0,d0d0d0,ecd09c,c4e89c,ecc09c,9ce8b4,ec9cb4,9cdcdc,d09cd0,90ccec,c49cec,90b4ec,b89cec,9c9cec,d0d0d0,d0d0d0,d0d0d0,d0d0d0,ecd09c,c4e89c,ecc09c,9ce8b4,ec9cb4,9cdcdc,d09cd0,90ccec,c49cec,90b4ec,b89cec,9c9cec,d0d0d0,d0d0d0,ececec,ececec,fce0b0,d4fcb0,fcd4b0,b0fcc8,fcb0c8,b0ecec,e0b0e0,a4e0fc,d4b0fc,a4c8fc,c8b0fc,b0b0fc,ececec,ececec,ececec,ececec,fce0b0,d4fcb0,fcd4b0,b0fcc8,fcb0c8,b0ecec,e0b0e0,a4e0fc,d4b0fc,a4c8fc,c8b0fc,b0b0fc,ececec,ececec,", ",")
        End If

        ' set color chart
        Dim clrIndex As Integer = 0
        For j As Integer = 0 To 15
            For i As Integer = 0 To 15
                ' Rows are read outer and columns inner, so entry j*16 + i fills column i of row
                ' j. Only the first 256 entries are read, so the trailing comma on the PAL list is
                ' never reached.
                Dim tempColor As String = tmpString(clrIndex).ToString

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
            e.Graphics.DrawString(strColorCode, uiControl.Font, brush, CType(e.RowBounds.Location.X + 40, _
                 Single), CType(e.RowBounds.Location.Y + 4, Single))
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
