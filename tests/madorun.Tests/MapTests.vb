' Form1 と Module1 のテスト (マップの読込・編集・保存)
Public Class MapTests
    Inherits FormTest

    <Fact>
    Public Sub OpenGivesFortyCellsARowWithTheLastRowFilledWithTypeZero()
        ' 45 bytes make one full row plus five cells; the values intCNT*5+3 stay below 224 and are
        ' all distinct.
        Dim bytBUF(44) As Byte
        For intCNT As Integer = 0 To 44
            bytBUF(intCNT) = CByte(intCNT * 5 + 3)
        Next
        Dim strFIL As String = OpenMap(bytBUF)

        Assert.Equal(strFIL, frmMAP.FILE)
        With frmMAP.DataGridView1
            Assert.Equal(40, .Columns.Count)
            Assert.Equal(2, .Rows.Count)
            For intCNT As Integer = 0 To 79
                ' Cells past byte 44 must read as type 0.
                Assert.Equal(If(intCNT < 45, bytBUF(intCNT), 0), frmMAP.TypeIndex(.Rows(intCNT \ 40).Cells(intCNT Mod 40)))
            Next
        End With
    End Sub

    <Fact>
    Public Sub FailedReadLeavesTheMapAsItWas()
        Dim strFIL As String = OpenMap(New Byte() {1, 2, 3})

        ' A missing file makes the read fail.
        Assert.False(frmMAP.MAP_READ(IO.Path.Combine(strDIR, "none.bin")))
        Assert.Equal(strFIL, frmMAP.FILE)
        Assert.Equal(40, frmMAP.DataGridView1.Columns.Count)
        ' Cell 1 still holds byte 2 from the earlier read.
        Assert.Equal(2, frmMAP.TypeIndex(frmMAP.DataGridView1.Rows(0).Cells(1)))
    End Sub

    <Fact>
    Public Sub EmptyFileGivesNoColumns()
        OpenMap(New Byte() {})
        Assert.Equal(0, frmMAP.DataGridView1.Columns.Count)
    End Sub

    <Fact>
    Public Sub ClickedCellIsSavedAsItsByte()
        Dim strFIL As String = OpenMap(New Byte(79) {})
        ' Column 3 of row 1 is byte 1*40+3 = 43.
        ClickCell(&HAB, 3, 1)

        Assert.True(frmMAP.MAP_WRITE())
        Dim bytBUF() As Byte = File.ReadAllBytes(strFIL)
        Assert.Equal(80, bytBUF.Length)
        Assert.Equal(&HAB, bytBUF(43))
        ' Only the clicked cell may change.
        Assert.Equal(1, bytBUF.Count(Function(bytVAL) bytVAL <> 0))
    End Sub

    <Fact>
    Public Sub HexPadsToTwoDigits()
        Assert.Equal("05", Global.madorun.HexX(5))
        Assert.Equal("FF", Global.madorun.HexX(255))
        ' HexX pads to at least two digits but does not cut a value to two.
        Assert.Equal("100", Global.madorun.HexX(256))
    End Sub

End Class
