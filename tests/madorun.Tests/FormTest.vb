' テストの共通部分: Form1 を表示し、一時フォルダーにマップを作る
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared test base: each test opens the app's default Form1 and gets its own temp folder, and
''' tests run one at a time because they share that form.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly strDIR As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Protected ReadOnly frmMAP As Global.madorun.Form1 = Global.madorun.My.MyProject.Forms.Form1

    Public Sub New()
        Directory.CreateDirectory(strDIR)
        frmMAP.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The list is copied first because closing a form changes OpenForms during the loop.
        For Each frmOPN As Form In Application.OpenForms.Cast(Of Form).ToList()
            frmOPN.Close()
        Next
        ' Runs after the forms are closed, then removes the map files.
        Directory.Delete(strDIR, True)
    End Sub

    'マップファイルを作って開く
    Protected Function OpenMap(ByVal bytBUF() As Byte) As String
        Dim strFIL As String = IO.Path.Combine(strDIR, "map.bin")
        File.WriteAllBytes(strFIL, bytBUF)
        Assert.True(frmMAP.MAP_READ(strFIL))
        Return strFIL
    End Function

    'パレットで選んだ種類をセルのクリックで置く
    Protected Sub ClickCell(ByVal intTYP As Integer, ByVal intX As Integer, ByVal intY As Integer)
        frmMAP.ToolStripComboBox1.SelectedIndex = intTYP
        ' OnCellClick is protected, so it is called through reflection to raise CellClick and run
        ' Form1's handler; the arguments are column, then row.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(frmMAP.DataGridView1, {New DataGridViewCellEventArgs(intX, intY)})
    End Sub

End Class
