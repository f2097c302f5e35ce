''' <summary>
''' Edits a byte file as a grid of 16x16 coloured tiles, one byte per cell and 40 cells to a row.
''' Form1_Load builds one tile bitmap per byte value and fills the palette with their hex labels.
''' MAP_READ puts those bitmaps into grid cells, a cell click swaps in the palette's choice, and
''' MAP_WRITE turns each cell back into a byte by finding its bitmap in bmpTIL. Form1_Load must
''' therefore run before any read, click or save. FILE holds the path of the last successful read,
''' and saving overwrites that path.
''' </summary>
Public Class Form1

    'マップファイル
    Public FILE As String = ""

    'タイル (種類ごと)
    Private bmpTIL(255) As Bitmap

    '1行のセル数 (640ドット)
    Private Const intCOL As Integer = 40

    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        'タイル作成
        Dim fntHEX As New Font(FontFamily.GenericSansSerif, 6)
        For intTYP As Integer = 0 To 255
            ' Each channel is the type times a different multiplier, modulo 256, so neighbouring
            ' types get distinct colours; type 3 gives (111, 17, 159).
            Dim colTIL As Color = Color.FromArgb((intTYP * 37) Mod 256, (intTYP * 91) Mod 256, (intTYP * 53) Mod 256)
            bmpTIL(intTYP) = New Bitmap(16, 16)
            Dim grpBUF As Graphics = Graphics.FromImage(bmpTIL(intTYP))
            grpBUF.Clear(colTIL)
            ' The weighted sum R*3+G*6+B runs from 0 to 2550, and dark tiles below 1280 get white
            ' text; type 1 gives 111+546+53 = 710, so white.
            grpBUF.DrawString(HexX(intTYP), fntHEX, If(colTIL.R * 3 + colTIL.G * 6 + colTIL.B < 1280, Brushes.White, Brushes.Black), -1, 2)
            grpBUF.Dispose()

            'パレット
            ToolStripComboBox1.Items.Add(HexX(intTYP))
        Next
        fntHEX.Dispose()
        ' Items were added in type order, so the palette index always equals the tile type used by
        ' the cell click.
        ToolStripComboBox1.SelectedIndex = 0

    End Sub

    'セルの種類
    Public Function TypeIndex(ByVal celTIL As DataGridViewCell) As Integer
        ' Gives the position of the same bitmap object in bmpTIL, which is the byte value because
        ' bmpTIL(n) was built for type n.
        Return Array.IndexOf(bmpTIL, celTIL.Value)
    End Function

    'マップ読込
    Friend Function MAP_READ(ByVal strFIL As String) As Boolean

        Dim bytBUF() As Byte = Nothing
        ' On a failed read this returns before the grid is cleared, so the grid and FILE keep
        ' their earlier state.
        If BIN_READ(strFIL, bytBUF) = False Then Return False

        With DataGridView1
            .Rows.Clear()
            .Columns.Clear()

            ' An empty file leaves a grid with no columns, yet FILE is still set below.
            If bytBUF.Length > 0 Then
                For intX As Integer = 0 To intCOL - 1
                    .Columns.Add(New DataGridViewImageColumn With {.Width = 16})
                Next

                '最終行の残りは種類0
                .RowCount = (bytBUF.Length + intCOL - 1) \ intCOL
                For intCNT As Integer = 0 To .RowCount * intCOL - 1
                    ' Cells past the file's end, 35 of them in the 45-byte case, get tile 0.
                    .Rows(intCNT \ intCOL).Cells(intCNT Mod intCOL).Value = bmpTIL(If(intCNT < bytBUF.Length, bytBUF(intCNT), 0))
                Next
            End If
        End With

        FILE = strFIL
        Return True

    End Function

    'マップ保存
    Friend Function MAP_WRITE() As Boolean

        With DataGridView1
            ' The buffer covers whole rows, so the padding cells are written as zero bytes; a
            ' 45-byte file saves as 80 bytes.
            Dim bytBUF(.Columns.Count * .Rows.Count - 1) As Byte
            For intY As Integer = 0 To .Rows.Count - 1
                For intX As Integer = 0 To .Columns.Count - 1
                    bytBUF(intY * .Columns.Count + intX) = TypeIndex(.Rows(intY).Cells(intX))
                Next
            Next
            Return BIN_WRITE(FILE, bytBUF)
        End With

    End Function

    '開く
    Private Sub 開くOToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 開くOToolStripMenuItem.Click

        Dim strFIL As String = ""
        Dim strDIR As String = PATH
        ' The dialog starts in PATH until a map has been opened, then in that map's folder.
        If FILE <> "" Then strDIR = System.IO.Path.GetDirectoryName(FILE)

        'ファイル選択ダイアログ表示
        If FILE_DLG("すべてのファイル(*.*)|*.*", True, strFIL, strDIR) = False Then Exit Sub

        If MAP_READ(strFIL) = False Then
            MessageBox.Show("読み込みに失敗しました。")
            Exit Sub
        End If

        ToolStripStatusLabel1.Text = "読み込みました。"

    End Sub

    '上書き保存
    Private Sub 上書き保存SToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 上書き保存SToolStripMenuItem.Click

        If FILE = "" Then
            MessageBox.Show("保存する情報がありません。")
            Exit Sub
        End If

        If MAP_WRITE() = False Then
            MessageBox.Show("保存に失敗しました。")
            Exit Sub
        End If

        ToolStripStatusLabel1.Text = "保存しました。"

    End Sub

    'プレビュー
    Private Sub プレビューPToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles プレビューPToolStripMenuItem.Click
        Form2.Show()
    End Sub

    'タイル設定
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Header clicks carry index -1 and are ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = bmpTIL(ToolStripComboBox1.SelectedIndex)
    End Sub

End Class
