' Form2 (プレビュー) のテスト: Form1 の 表示 → プレビュー から開く
Public Class PreviewTests
    Inherits FormTest

    Private ReadOnly frmPRV As Global.madorun.Form2 = Global.madorun.My.MyProject.Forms.Form2

    Private Sub ShowPreview()
        frmMAP.プレビューPToolStripMenuItem.PerformClick()
        ' Processes pending window messages so Form2 has finished showing before the checks.
        Application.DoEvents()
    End Sub

    'プレビューの点
    Private Function MapPixel(ByVal intX As Integer, ByVal intY As Integer) As Integer
        Return CType(frmPRV.PictureBox1.Image, Bitmap).GetPixel(intX, intY).ToArgb
    End Function

    'Form1 のタイルで同じ位置にある点
    Private Function TilePixel(ByVal intX As Integer, ByVal intY As Integer) As Integer
        ' Maps a preview point to its tile at 100% zoom; x 48 falls in column 3 at offset 0.
        Return CType(frmMAP.DataGridView1.Rows(intY \ 16).Cells(intX \ 16).Value, Bitmap).GetPixel(intX Mod 16, intY Mod 16).ToArgb
    End Function

    'スプライトシート: 点 (0,0) が透過色、objSPR の (範囲, 色) の組が塗られる
    Private Sub MakeSheet(ByVal strNAM As String, ByVal intW As Integer, ByVal intH As Integer, ParamArray objSPR() As Object)
        Dim bmpSHT As New Bitmap(intW, intH)
        Dim grpBUF As Graphics = Graphics.FromImage(bmpSHT)
        grpBUF.Clear(Color.Magenta)
        For intCNT As Integer = 0 To objSPR.Length - 1 Step 2
            ' objSPR alternates a rectangle and its colour.
            grpBUF.FillRectangle(New SolidBrush(objSPR(intCNT + 1)), objSPR(intCNT))
        Next
        grpBUF.Dispose()
        ' Point (0,0) is reset to magenta even when a rectangle covers it.
        bmpSHT.SetPixel(0, 0, Color.Magenta)
        bmpSHT.Save(IO.Path.Combine(strDIR, strNAM), Imaging.ImageFormat.Bmp)
        bmpSHT.Dispose()
    End Sub

    '種類 1 (2,3)、2 (12,3)、13 (22,3)、5 (32,3) の 6 行のマップ
    Private Sub OpenSpriteMap()
        ' 240 bytes make 6 rows; 122 = 3*40+2 is cell (2,3), and 132, 142 and 152 are columns 12,
        ' 22 and 32 of that row.
        Dim bytBUF(239) As Byte
        bytBUF(122) = 1
        bytBUF(132) = 2
        bytBUF(142) = 13
        bytBUF(152) = 5
        OpenMap(bytBUF)
        ShowPreview()
        ' Turns on the effect drawing that the sprite tests check.
        frmPRV.効果EToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub PreviewShowsMapSizeAndZoom()
        OpenMap(New Byte(79) {})
        ShowPreview()

        ' 80 bytes give 2 rows, so 40*16 by 2*16 pixels.
        Assert.Equal(New Size(640, 32), frmPRV.PictureBox1.Image.Size)
        Assert.Equal("640 x 32", frmPRV.ToolStripStatusLabel1.Text)
        Assert.Equal("100.00%", frmPRV.ToolStripStatusLabel2.Text)
    End Sub

    <Fact>
    Public Sub RefreshShowsCellEditedInForm1()
        OpenMap(New Byte(79) {})
        ShowPreview()
        ClickCell(7, 3, 1)
        ' The preview keeps the old tile until it is refreshed.
        Assert.NotEqual(TilePixel(48, 16), MapPixel(48, 16))

        frmPRV.更新UToolStripMenuItem.PerformClick()
        Assert.Equal(TilePixel(48, 16), MapPixel(48, 16))
    End Sub

    <Fact>
    Public Sub ZoomStopsAtFourAndOneSixteenth()
        OpenMap(New Byte(79) {})
        ShowPreview()

        For intCNT As Integer = 1 To 4
            frmPRV.拡大IToolStripMenuItem.PerformClick()
        Next
        ' 2560 is 640 times 4.
        Assert.Equal(2560, frmPRV.PictureBox1.Width)

        For intCNT As Integer = 1 To 8
            frmPRV.縮小OToolStripMenuItem.PerformClick()
        Next
        ' 40 is 640 divided by 16.
        Assert.Equal(40, frmPRV.PictureBox1.Width)
    End Sub

    <Fact>
    Public Sub EffectDrawsSpritesOfTypesOneTwoAndThirteen()
        ' The item sheet has red at (0,0) and blue at (576,64), each 64x64; the effect sheet has
        ' lime at (320,400).
        MakeSheet("ITEM.CNX.bmp", 640, 128, New Rectangle(0, 0, 64, 64), Color.Red, New Rectangle(576, 64, 64, 64), Color.Blue)
        MakeSheet("EFF.CNX.bmp", 384, 464, New Rectangle(320, 400, 64, 64), Color.Lime)
        OpenSpriteMap()

        '種類 1 の (2,3) は (16,16)-(80,80)
        Assert.Equal(Color.Red.ToArgb, MapPixel(16, 17))
        ' Cell (2,3) starts at pixel (32,48), and the 64-pixel sprite is drawn 16 up and left,
        ' covering 16 to 79.
        Assert.Equal(Color.Red.ToArgb, MapPixel(79, 79))
        ' Just past the sprite's right and top edges, the tile shows.
        Assert.Equal(TilePixel(80, 79), MapPixel(80, 79))
        Assert.Equal(TilePixel(79, 15), MapPixel(79, 15))
        ' Type 2 at column 12 starts at x 192, so its sprite starts at 176.
        Assert.Equal(Color.Blue.ToArgb, MapPixel(176, 16))
        ' Type 13 at column 22 takes its sprite from the effect sheet, starting at x 336.
        Assert.Equal(Color.Lime.ToArgb, MapPixel(336, 16))
        ' Type 5 at column 32 gets no sprite.
        Assert.Equal(TilePixel(496, 16), MapPixel(496, 16))
    End Sub

    <Fact>
    Public Sub EffectDrawsNoSpriteWithoutSheets()
        OpenSpriteMap()

        ' With no sheet files in the folder, only tiles are drawn.
        Assert.Equal(TilePixel(16, 17), MapPixel(16, 17))
        Assert.Equal(TilePixel(336, 16), MapPixel(336, 16))
    End Sub

End Class
