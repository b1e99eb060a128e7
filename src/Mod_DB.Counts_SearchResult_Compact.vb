' Reads and writes Jet (.mdb) databases through ADODB: it counts the rows of a named table, checks
' that a file holds a fixed set of tables, totals two tables' counts, clears and fills T_検索結果, and
' compacts the database file through JRO. Each data routine opens its own connection, runs one
' statement, and closes the connection in the tail that follows its Try block. The counting
' functions report every failure as ErrCnt. Chk_MDBFile and Get_MDBRecCnt are both built on
' Get_TblRecCnt. The delete, insert and compact routines work on the file at sRegPath\sDBName and
' stay silent on errors.
Option Strict Off
Option Explicit On
Imports ADODB
Partial Module Mod_DB

    '==========================================================================================
    '   機能      : テーブル内のレコード数を取得する
    '   返り値    : レコード数
    '               エラー時 -  ErrCnt
    '   機能説明  : 
    '   備考      :
    '==========================================================================================
    Public Function Get_TblRecCnt(ByVal db As Object, ByVal tbl As Object) As Object

        ' Both objects are created before the Try so that the cleanup after it can run even when
        ' Open fails.
        Dim DBAccess As New ADODB.Connection
        Dim rs As New ADODB.Recordset

        Dim sSQL As String
        Dim strCnn As String

        'DBへの接続を確立した文字列を作成
        strCnn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + db + ";" + "Jet OLEDB:Engine Type=5;"

        ' A missing file, a bad path or a missing table all land in the Catch, so callers get
        ' ErrCnt instead of an exception; Chk_MDBFile relies on this to detect absent tables.
        Try

            'DB接続（Connectionオブジェクト作成、生成)
            DBAccess.Open(strCnn)

            'SQL文をセット
            sSQL = "select count(*) as cnt from " & tbl & ";"
            ' The query returns one row with one column named cnt; for example, a table holding 12
            ' rows gives cnt = 12.
            rs.Open(sSQL, DBAccess, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)

            'レコードセットから取得
            Get_TblRecCnt = rs.Fields("cnt").Value

            'クローズ
            rs.Close()

        Catch ex As Exception
            ' エラー処理を記述
            Get_TblRecCnt = ErrCnt

        End Try

        'クローズ
        rs = Nothing
        ' Close is called only if the connection actually reached the open state, because when
        ' Open has thrown there is nothing to close.
        If (DBAccess.State And ObjectStateEnum.adStateOpen) <> 0 Then
            DBAccess.Close()
        End If
        DBAccess = Nothing

    End Function

    '==========================================================================================
    '   機能      : テーブルの存在するDBファイルかどうかチェックする
    '   返り値    : TRUE  -  該当ファイルあり
    '               FALSE -  該当ファイルなし
    '   機能説明  : 
    '   備考      :
    '==========================================================================================
    Public Function Chk_MDBFile(ByVal db As Object) As Object

        Dim cnt As Integer


        ' cnt starts at 0, so the first check runs as long as 0 differs from ErrCnt.
        cnt = 0

        ' 各テーブルのレコード数を順にチェック
        Chk_MDBFile = True
        ' Each line runs only while every earlier table succeeded. The first failing table sets
        ' cnt to ErrCnt, and every later line is then skipped, so the tables are checked in this
        ' order and checking stops at the first failure.
        If cnt <> ErrCnt Then cnt = Get_TblRecCnt(db, "G_箇所別１")
        If cnt <> ErrCnt Then cnt = Get_TblRecCnt(db, "G_箇所別２")
        If cnt <> ErrCnt Then cnt = Get_TblRecCnt(db, "G_岩石崩壊")
        If cnt <> ErrCnt Then cnt = Get_TblRecCnt(db, "G_橋梁基礎")
        If cnt <> ErrCnt Then cnt = Get_TblRecCnt(db, "G_盛土")
        If cnt <> ErrCnt Then cnt = Get_TblRecCnt(db, "G_雪崩")
        If cnt <> ErrCnt Then cnt = Get_TblRecCnt(db, "G_地すべり")
        If cnt <> ErrCnt Then cnt = Get_TblRecCnt(db, "G_地吹雪")
        If cnt <> ErrCnt Then cnt = Get_TblRecCnt(db, "G_土石流")
        If cnt <> ErrCnt Then cnt = Get_TblRecCnt(db, "G_被災１")
        If cnt <> ErrCnt Then cnt = Get_TblRecCnt(db, "G_被災２")
        If cnt <> ErrCnt Then cnt = Get_TblRecCnt(db, "G_擁壁")
        If cnt <> ErrCnt Then cnt = Get_TblRecCnt(db, "G_落石崩壊")
        If cnt <> ErrCnt Then cnt = Get_TblRecCnt(db, "T_登録ファイル")

        ' The result stays True unless one of the fourteen counts came back as ErrCnt; only that
        ' value counts as failure, whatever the row counts are.
        If cnt = ErrCnt Then
            Chk_MDBFile = False
        End If

    End Function

    '==========================================================================================
    '   機能      : 総レコード数を取得する
    '   返り値    : 該当レコード数
    '   機能説明  : 
    '   備考      :
    '==========================================================================================
    Public Function Get_MDBRecCnt(ByVal db As Object) As Object

        Dim i1 As Integer
        Dim i2 As Integer

        ' The result starts as ErrCnt, so a failure of either count reports the same way as
        ' Get_TblRecCnt does.
        Get_MDBRecCnt = ErrCnt

        i1 = Get_TblRecCnt(db, "G_箇所別１")
        i2 = Get_TblRecCnt(db, "G_箇所別２")

        ' Both counts must succeed; for example, 30 and 12 give 42, while a failure in either one
        ' leaves ErrCnt.
        If i1 <> ErrCnt And i2 <> ErrCnt Then
            Get_MDBRecCnt = i1 + i2
        End If

    End Function

    '==========================================================================================
    '   機能      : T_検索結果テーブルのすべてのデータを削除する
    '   機能説明  : 
    '   備考      :
    '==========================================================================================
    Public Sub Del_T_KensakuKekka()

        Dim DBAccess As New ADODB.Connection
        Dim rs As New ADODB.Recordset

        Dim sSQL As String
        Dim strCnn As String

        'DBへの接続を確立した文字列を作成
        strCnn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sRegPath & "\" & sDBName & ";" & "Jet OLEDB:Engine Type=5;"

        Try

            'DB接続（Connectionオブジェクト作成、生成)
            DBAccess.Open(strCnn)

            'SQL文をセット
            sSQL = "delete * from T_検索結果"
            ' The delete is run as an action query through Recordset.Open. Any error falls into
            ' the empty Catch, so the caller gets no signal.
            rs.Open(sSQL, DBAccess, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)

            'クローズ
            rs.Close()

        Catch ex As Exception
            ' エラー処理を記述

        End Try

        'クローズ
        rs = Nothing
        If (DBAccess.State And ObjectStateEnum.adStateOpen) <> 0 Then
            DBAccess.Close()
        End If
        DBAccess = Nothing

    End Sub

    '==========================================================================================
    '   機能      : T_検索結果テーブルに１件レコードを追加する
    '   機能説明  : 
    '   備考      :
    '==========================================================================================
    Public Sub Insert_T_KensakuKekka(ByVal sSQL As Object)

        Dim DBAccess As New ADODB.Connection
        Dim rs As New ADODB.Recordset

        Dim strCnn As String

        'DBへの接続を確立した文字列を作成
        strCnn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sRegPath & "\" & sDBName & ";" & "Jet OLEDB:Engine Type=5;"

        ' sSQL is appended as-is after the table name, so it must supply the rest of an INSERT
        ' statement, such as a column list with a VALUES clause.
        Try

            'DB接続（Connectionオブジェクト作成、生成)
            DBAccess.Open(strCnn)

            'SQL文をセット
            rs.Open("insert into T_検索結果 " & sSQL, DBAccess, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)

            'クローズ
            rs.Close()

        Catch ex As Exception
            ' エラー処理を記述

        End Try

        'クローズ
        rs = Nothing
        ' As in the other routines, only an opened connection is closed.
        If (DBAccess.State And ObjectStateEnum.adStateOpen) <> 0 Then
            DBAccess.Close()
        End If
        DBAccess = Nothing

    End Sub

    '==========================================================================================
    '   機能      : DB圧縮処理
    '   機能説明  : 
    '   備考      :
    '==========================================================================================
    Public Sub CompactMDB()
        Dim oldfile As String       '旧DB
        Dim bakfile As String       'バックアップファイル名
        Dim newfile As String       '圧縮ＤＢファイル
        Dim je As JRO.JetEngine
        Dim aFile As System.IO.FileInfo
        Dim SourceDB As String
        Dim DestinationDB As String

        'DBファイルのパス・ファイル名を取得
        oldfile = sRegPath & "\" & sDBName

        ' Every failure ends in the empty Catch, so the caller cannot tell whether compaction
        ' happened.
        Try

            '圧縮データＤＢファイルが作成済みの場合は削除
            newfile = sRegPath & "\Compact.mdb"
            ' CompactDatabase needs the destination file to be absent, so any leftover Compact.mdb
            ' is removed first.
            If System.IO.File.Exists(newfile) Then
                Kill(newfile)
            End If

            '旧マスターＤＢ圧縮処理
            'データベース圧縮処理(JetEngineのcompactDatabase()メソッドを利用します。)
            je = New JRO.JetEngine
            SourceDB = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & oldfile
            DestinationDB = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & newfile
            ' This writes a compacted copy to Compact.mdb; the original file is not changed yet.
            je.CompactDatabase(SourceDB, DestinationDB)

            'バックアップファイルの名称を決定
            bakfile = sRegPath & "\" & Mid(sDBName, 1, InStr(sDBName, ".") - 1) & "_bak.mdb"

            '上書き保存
            'オリジナルファイルオブジェクトを生成
            aFile = New System.IO.FileInfo(oldfile)

            'オリジナルファイルをバックアップファイルにコピーする
            aFile.CopyTo(bakfile, True)

            '圧縮ファイルをオリジナルファイル名で上書き保存する
            aFile = New System.IO.FileInfo(newfile)
            ' The original has already been copied to a backup whose name comes from the part of
            ' sDBName before its first dot, so data.mdb gives data_bak.mdb. Only after that is the
            ' original overwritten, and if this copy fails the backup remains.
            aFile.CopyTo(oldfile, True)

            '圧縮ファイルとバックアップファイルの削除
            If System.IO.File.Exists(newfile) Then
                'データベースファイル削除
                Kill(newfile)
                ' The compacted copy and the backup are deleted only after the original has been
                ' replaced; any earlier failure jumps to the Catch and leaves both files on disk.
                Kill(bakfile)
            End If

        Catch ex As Exception
            ' エラー処理を記述

        End Try


    End Sub

End Module
