' Shared helpers for the forms: the program folder, two-digit hex formatting, whole-file binary
' read and write that report failure through a Boolean result instead of an exception, and a
' common open/save file dialog. Each function stands alone, and the only module-level state is
' PATH.
Imports System.IO

Module Module1

    ''' <summary>
    ''' Directory of the running assembly, computed once when the module is first used.
    ''' </summary>
    Public PATH As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)

    ' ***************************************************************************
    '　機能：Hex文字列を戻す
    '　引数：val          ... 数値
    '　戻値：Hex文字列
    ' ***************************************************************************
    Public Function HexX(ByVal val As Integer) As String
        Dim strHEX As String
        strHEX = Hex(val)
        ' Pads only to two digits: 10 gives "0A" and 255 gives "FF", while 256 gives "100" and -1
        ' gives "FFFFFFFF" unchanged.
        If Len(strHEX) = 1 Then strHEX = "0" + strHEX
        Return strHEX
    End Function


    '-------------------------------------------------------------------------------
    ' ロード処理
    '
    '   引数：strNAM          ... ファイル名
    '         bytBUF()        ... 配列
    '
    '   機能：バイナリファイルを配列にロードする。
    '-------------------------------------------------------------------------------
    Public Function BIN_READ(ByVal strNAM As String, ByRef bytBUF() As Byte) As Boolean
        Dim stmDAT As FileStream = Nothing
        Try
            Dim lngSIZ As Long
            Dim lngCNT As Long

            'ファイルオープン
            stmDAT = New FileStream(strNAM, FileMode.Open, FileAccess.Read)
            ' Upper bound for ReDim, so the array length equals the file length. An empty file
            ' gives bytBUF(-1), a zero-length array, and the function still returns True.
            lngSIZ = stmDAT.Length - 1
            ReDim bytBUF(lngSIZ)

            'ヘッダー
            For lngCNT = 0 To lngSIZ
                ' Reads one byte per call, up to the length measured when the file was opened.
                bytBUF(lngCNT) = stmDAT.ReadByte
            Next

            stmDAT.Close()
            Return True

        Catch ex As Exception
            ' On failure, bytBUF may already be resized and partly filled, so callers must check
            ' the result before using it.
            If stmDAT IsNot Nothing Then stmDAT.Close()
            Return False
        End Try

    End Function

    '-------------------------------------------------------------------------------
    ' セーブ処理
    '
    '   引数：strNAM          ... ファイル名
    '         bytBUF()        ... 配列
    '
    '   機能：配列からバイナリファイルにセーブする。
    '-------------------------------------------------------------------------------
    Public Function BIN_WRITE(ByVal strNAM As String, ByVal bytBUF() As Byte) As Boolean
        ' FileMode.Create below replaces any existing file's contents, and a Nothing array throws
        ' inside the Try and yields False.
        Dim stmDAT As FileStream = Nothing
        Try

            'ファイルオープン
            stmDAT = New FileStream(strNAM, FileMode.Create, FileAccess.Write)

            'ヘッダー
            stmDAT.Write(bytBUF, 0, bytBUF.Length)
            stmDAT.Close()
            Return True

        Catch ex As Exception
            If stmDAT IsNot Nothing Then stmDAT.Close()
            Return False
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：ファイル選択ダイアログを表示する
    '　引数：string strTYP .... ファイルタイプ
    '        bool   bolOPN .... オープン/保存判定
    '        string strFLE .... ファイル名
    '        string strDIR .... 初期ディレクトリ
    '　戻値：選択されたか
    '-------------------------------------------------------------------------------
    Public Function FILE_DLG(ByVal strTYP As String, ByVal bolOPN As Boolean, ByRef strFLE As String, _
                             Optional ByRef strDIR As String = "") As Boolean
        Dim FD As FileDialog

        If bolOPN Then
            FD = New OpenFileDialog
        Else
            FD = New SaveFileDialog
        End If

        'ダイアログの設定
        FD.Filter = strTYP              '文字列を指定('*'はワイルドカード)
        FD.Title = "ファイル名を指定して下さい"
        'ファイル定義
        If strDIR <> "" Then FD.InitialDirectory = strDIR
        ' Pre-fills the name box; for the save dialog in Form2, this is the proposed PNG name.
        If strFLE <> "" Then FD.FileName = strFLE

        ' The function's implicit return value stays False unless the user confirms, and strFLE
        ' changes only in that case.
        If FD.ShowDialog() = DialogResult.OK Then
            strFLE = FD.FileName
            FILE_DLG = True
        End If

        FD.Dispose()

    End Function

End Module
