''' <summary>
''' Renders the grid in Form1.DataGridView1 as a preview picture. Each cell's bitmap becomes a 16x16
''' tile in bmpMAP, and CreEffect copies that map into bmpEFE and overlays 64x64 sprites from sheets
''' stored beside Form1.FILE. ShowMap must run before ShowMapSub, CreEffect or saving, because they
''' all read bmpMAP; it runs when the form is shown and from the refresh menu. decSIZ is a shared
''' zoom factor that only ShowMapSub applies to the PictureBox size. The effect menu's checked state
''' chooses which of the two bitmaps is shown and which is saved.
''' </summary>
Public Class Form2

    '表示面積
    Private decSIZ As Decimal = 1

    'マップ
    Private bmpMAP As Bitmap

    '効果
    Private bmpEFE As Bitmap

    'マップファイル
    Private FILE As String = ""

    Private Sub Form2_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        ShowMap()
        ShowMapSub()
    End Sub

    'マップ作成
    Private Sub ShowMap()

        ' With no columns nothing is drawn, and bmpMAP keeps its previous value or stays Nothing,
        ' which ShowMapSub and the save handler check for.
        If Form1.DataGridView1.Columns.Count = 0 Then Exit Sub

        'プレビュー画像破棄
        If PictureBox1.Image IsNot Nothing Then
            PictureBox1.Image.Dispose()
            PictureBox1.Image = Nothing
        End If

        'マップ破棄
        If bmpMAP IsNot Nothing Then
            bmpMAP.Dispose()
            bmpMAP = Nothing
        End If

        Dim intCOL As Integer
        Dim intROW As Integer

        With Form1.DataGridView1

            ' Each cell becomes a 16-pixel tile, so a grid of 20 columns by 10 rows gives a 320 x
            ' 160 bitmap.
            intCOL = .Columns.Count
            intROW = .Rows.Count

            'マップ生成
            bmpMAP = New Bitmap(intCOL * 16, intROW * 16)

            Dim grpBUF As Graphics = Graphics.FromImage(bmpMAP)
            grpBUF.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
            ' Nearest-neighbour sampling with the high-quality pixel offset keeps tile edges sharp
            ' when a cell image is scaled to 16x16.
            grpBUF.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
            grpBUF.Clear(Color.Black)

            Dim bmpOBJ As Bitmap

            'マップタイル描画
            For intX As Integer = 0 To .Columns.Count - 1
                For intY As Integer = 0 To .Rows.Count - 1
                    ' Each cell value is treated as a Bitmap of any size, and DrawImage scales it
                    ' into its slot at (column*16, row*16).
                    bmpOBJ = .Rows(intY).Cells(intX).Value
                    grpBUF.DrawImage(bmpOBJ, intX * 16, intY * 16, 16, 16)
                Next
            Next

            grpBUF.Dispose()

        End With

        'エフェクト作成
        CreEffect()

        'プレビュー
        If 効果EToolStripMenuItem.Checked Then
            PictureBox1.Image = bmpEFE
        Else
            PictureBox1.Image = bmpMAP
        End If

        'ステータスバー
        ToolStripStatusLabel1.Text = (intCOL * 16) & " x " & (intROW * 16)

        'ピクチャボックス
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom

    End Sub

    'エフェクト作成
    Private Sub CreEffect()

        'エフェクト画像破棄
        If bmpEFE IsNot Nothing Then
            bmpEFE.Dispose()
            bmpEFE = Nothing
        End If

        'エフェクト生成
        bmpEFE = New Bitmap(bmpMAP.Width, bmpMAP.Height)

        'マップ描画
        Dim grpBUF As Graphics = Graphics.FromImage(bmpEFE)
        ' The overlays are painted on a copy, so bmpMAP stays free of effects for the plain
        ' preview and the plain save.
        grpBUF.DrawImage(bmpMAP, 0, 0, bmpMAP.Width, bmpMAP.Height)

        Dim bmpGRP1, bmpGRP2 As Bitmap
        Dim rctSRC, rctSRC0, rctSRC1, rctDST As Rectangle
        Dim strFIL As String

        'アイテムファイル
        strFIL = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Form1.FILE), "ITEM.CNX.bmp")
        ' When a sheet is missing next to Form1.FILE, a blank 1x1 bitmap takes its place, so the
        ' transparency and drawing steps below run unchanged.
        If Dir(strFIL) = "" Then
            bmpGRP1 = New Bitmap(1, 1)
        Else
            bmpGRP1 = New Bitmap(strFIL)
        End If

        'エフェクトファイル
        strFIL = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Form1.FILE), "EFF.CNX.bmp")
        If Dir(strFIL) = "" Then
            bmpGRP2 = New Bitmap(1, 1)
        Else
            bmpGRP2 = New Bitmap(strFIL)
        End If

        '透過色
        bmpGRP1.MakeTransparent(bmpGRP1.GetPixel(0, 0))
        ' As on the line above, the sheet's top-left pixel colour counts as background and is made
        ' transparent, so only sprite pixels cover the map.
        bmpGRP2.MakeTransparent(bmpGRP2.GetPixel(0, 0))

        'ブロックセレクト
        rctSRC0 = New Rectangle(0, 0, 64, 64)
        ' These are fixed 64x64 areas of the item sheet, and each is chosen by cell type below;
        ' rctSRC is the matching area of the effect sheet.
        rctSRC1 = New Rectangle(576, 64, 64, 64)

        'エフェクトセレクト
        rctSRC = New Rectangle(320, 400, 64, 64)

        'エフェクト配置
        With Form1.DataGridView1
            For X As Integer = 0 To .Columns.Count - 1
                For Y As Integer = 0 To .Rows.Count - 1
                    ' The 64x64 sprite is offset by -16,-32 from its 16x16 cell, so it reaches one
                    ' cell left, two cells up, two cells right and one cell down. For example,
                    ' cell (2,3) sits at pixels 32,48, and its sprite covers 16,16 to 79,79.
                    ' Sprites on the top and left edges are clipped.
                    rctDST = New Rectangle(X * 16 - 16, Y * 16 - 32, 64, 64)
                    ' Only type indexes 1, 2 and 13 from Form1.TypeIndex draw an overlay, and any
                    ' other value leaves the tile unchanged. Cells are visited column by column,
                    ' so where sprites overlap, later ones paint over earlier ones.
                    Select Case Form1.TypeIndex(.Rows(Y).Cells(X))
                        Case 1
                            grpBUF.DrawImage(bmpGRP1, rctDST, rctSRC0, GraphicsUnit.Pixel)
                        Case 2
                            grpBUF.DrawImage(bmpGRP1, rctDST, rctSRC1, GraphicsUnit.Pixel)
                        Case 13
                            grpBUF.DrawImage(bmpGRP2, rctDST, rctSRC, GraphicsUnit.Pixel)
                    End Select
                Next
            Next
        End With

        ' The sheets are loaded again on each call and released here; bmpEFE is kept for display
        ' and saving.
        grpBUF.Dispose()
        bmpGRP1.Dispose()
        bmpGRP2.Dispose()

    End Sub

    '表示サイズ
    Private Sub ShowMapSub()

        If bmpMAP Is Nothing Then Exit Sub

        ' Decimal times Integer is converted back to an Integer size. At decSIZ 0.5, a
        ' 320-pixel-wide map gives a 160-pixel PictureBox, and Zoom mode scales the image to fit.
        PictureBox1.Width = bmpMAP.Width * decSIZ
        PictureBox1.Height = bmpMAP.Height * decSIZ

        ToolStripStatusLabel2.Text = decSIZ.ToString("0.00%")

    End Sub

    '更新
    Private Sub 更新UToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 更新UToolStripMenuItem.Click
        ShowMap()
        ShowMapSub()
    End Sub

    '拡大
    Private Sub 拡大IToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 拡大IToolStripMenuItem.Click
        ' Zoom doubles from 1 only up to 4 (1, 2, 4); once decSIZ reaches 4, the click does
        ' nothing.
        If decSIZ < 4 Then
            decSIZ *= 2
            ShowMapSub()
        End If
    End Sub

    '縮小
    Private Sub 縮小OToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 縮小OToolStripMenuItem.Click
        ' Zoom halves from 1 down to 0.0625 (0.5, 0.25, 0.125, 0.0625); at that point the click
        ' does nothing.
        If decSIZ > 0.0625 Then
            decSIZ /= 2
            ShowMapSub()
        End If
    End Sub

    '名前を付けて保存
    Private Sub 名前を付けて保存AToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 名前を付けて保存AToolStripMenuItem.Click

        If bmpMAP Is Nothing Then
            MessageBox.Show("保存する情報がありません。")
            Exit Sub
        End If

        ' The first save proposes the name from Form1.FILE. After a save, FILE holds the chosen
        ' PNG path, so later saves start from there.
        If FILE = "" Then

            'ファイル情報を設定
            FILE = Form1.FILE

        End If

        'ファイル選択ダイアログ表示
        Dim strFIL As String = System.IO.Path.GetFileNameWithoutExtension(FILE) & ".png"
        ' FILE_DLG replaces strFIL with the full chosen path only when OK is pressed; cancelling
        ' leaves the form state and files untouched.
        If FILE_DLG("PNGファイル(*.PNG)|*.PNG", False, strFIL, System.IO.Path.GetDirectoryName(FILE)) = False Then Exit Sub

        Form1.ToolStripStatusLabel1.Text = "保存中..."

        'ファイル保存
        If 効果EToolStripMenuItem.Checked Then
            bmpEFE.Save(strFIL, Imaging.ImageFormat.Png)
        Else
            bmpMAP.Save(strFIL, Imaging.ImageFormat.Png)
        End If

        FILE = strFIL

        Form1.ToolStripStatusLabel1.Text = "保存しました。"

    End Sub

    'エフェクト
    Private Sub 効果EToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 効果EToolStripMenuItem.Click

        効果EToolStripMenuItem.Checked = Not 効果EToolStripMenuItem.Checked

        'プレビュー画像設定
        If 効果EToolStripMenuItem.Checked Then
            ' This only swaps which existing bitmap is shown; nothing is redrawn, so bmpEFE
            ' reflects the grid as it was at the last ShowMap.
            PictureBox1.Image = bmpEFE
        Else
            PictureBox1.Image = bmpMAP
        End If

    End Sub

End Class
