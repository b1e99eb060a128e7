' Program-wide shared state (database and ini file names, registration folder paths, error
' counters, search results passed between forms) plus file-system helpers. CopyDirectory copies a
' folder tree recursively and skips any subfolder whose path equals sRegPath, so sRegPath should
' be set before it runs. DeleteFile empties a folder after clearing read-only attributes, and
' CopyFile copies one file, creating its folder and handling the read-only attribute. The fields
' are plain public globals that any form can read or overwrite, so their values depend on which
' code ran last.
Imports System.IO
Imports Microsoft.Office.Interop

Module Mod_Public
    Public sDBName As String = "道路防災点検結果管理プログラム.mdb"
    Public sIniName As String = "reg.ini"
    Public ErrCnt As Integer = 99999999   'エラー回数(CMD多重実行の場合は10回に変更)

    Public sMyDir As String                     '自分自身のモジュールの絶対パス
    Public sRegPath As String                   '登録ファイルフォルダ
    Public sRegPath_old As String               '過去の登録ファイルフォルダ

    Public iHisaiRirekiFlg As Integer = 0       '被災履歴フラグ（検索表示時) 1：表示あり  0:表示無し

    ''' <summary>
    ''' Jagged array: the outer index selects a table and each table is a two-dimensional string
    ''' array; iErr_idx_Max holds the highest outer index in use.
    ''' </summary>
    Public aErrMsg()(,) As String           'エラーテーブル用配列

    Public iErr_idx_Max As Integer         'aErrMsgテーブル配列索引最大値
    Public bCheck_Canceled As Boolean       '中止フラグ

    Public iUwagaki As Integer                                  '上書きフラグ(Ini ファイル OverWrite=x参照）

    Public iRegKind As Integer                                   '登録種別(0:登録(点検済,未点検) 1:登録(点検中)
    Public iSearchKind As Integer                               '検索種別(0:点検済,未点検 1:点検中

    Public KANRINO_wk As String                                 '管理NO一時変数
    Public gWSQL As String = ""                                 'グローバル変数：別Form間のSQL文取得用

    ''' <summary>
    ''' Not allocated here, so it stays Nothing until a form assigns it.
    ''' </summary>
    Public DarrSearchResult() As TSearchResult     '検索テーブルの配列（検索表示フォーム(Frm_Search)と被災履歴フォーム間でのやり取り用）
    Public gKIKAN_N As String = ""                      '機関
    Public gKIKAN_N2 As String = ""                     '機関２
    Public gKIKANCODE As String = ""                     '機関コード

    Public iOKCnt As Integer                                    '正常件数
    Public iNGCnt As Integer                                    '異常件数
    Public iErrCnt As Integer                                   'エラー件数

    '検索結果　構造体
    Public Structure TSearchResult
        Public TKANRINO As String           '管理番号
        Public TREG_PATH As String          '登録場所
        Public TFILE_PATH As String          'ファイルパス（檜山モード対応）
        Public TKIKAN_N As String           '吸い上げ元機関
        Public TKIKAN_N2 As String           '吸い上げ元機関
        Public TKIKANCODE As String         '機関コード（檜山モード用)
        Public TSISETUNO As String          '施設№ 
        Public TROSENMEI As String          '路線名
        Public TKYORYO As String            '橋梁名
        Public TDOUROSYU As String          '道路種別
        Public TADDRESS As String           '所在地 
        Public TTENKEN As String            '点検実施
        Public TKUKANSTI As String          '区間延長(距離標) 
        Public TKISEI1 As String            '規制区分１
        Public TKISEI2 As String            '規制区分２
        Public TUKAIRO As String            '迂回路
        Public TKINKYU As String            '緊急輸送道路
        Public TH8HYOUKA As String          'H8（必要）評価 
        Public THSIRIREK As String          'H18被災履歴（9-18年） 
        Public TH18HYOUTEN As String        'H18（原点）データ 
        Public TH18HYOUTEN_RESULT As String        'H18（原点）データの判定 
        Public TH18HYOUKA As String         'H18（必要）評価 
        Public TKOUSYU As String            '工種
        Public TKOUSYU2 As String            '工種
        Public TKOUSYU3 As String            '工種
        Public TKOUSYUNR As String            '内容
        Public TKOUSYUNR2 As String            '内容
        Public TKOUSYUNR3 As String            '内容
        Public TKOUSYUST As String            '工種（スタンプ）
        Public TKOUSYUST2 As String            '工種（スタンプ）
        Public TKOUSYUST3 As String            '工種（スタンプ）
        Public TJISIN As String             '実施方針
        Public TRESULTID1 As String        '年度・事業No・案件整理番号（資料数１）
        Public TRESULTID2 As String        '年度・事業No・案件整理番号（資料数２）
        Public TRESULTID3 As String        '年度・事業No・案件整理番号（資料数３）
        Public TRESULTID4 As String        '年度・事業No・案件整理番号（資料数４）
        Public TRESULTID5 As String        '年度・事業No・案件整理番号（資料数５）
        Public TRESULTID6 As String        '年度・事業No・案件整理番号（資料数６）
        Public TRESULTID7 As String        '年度・事業No・案件整理番号（資料数７）
        Public TRESULTID8 As String        '年度・事業No・案件整理番号（資料数８）
        Public TRESULTID9 As String        '年度・事業No・案件整理番号（資料数９）
        Public TRESULTID10 As String        '年度・事業No・案件整理番号（資料数１０）
    End Structure


    ''' <summary>
    ''' Returns a Boolean boxed as Object. An exception at one level is caught, sets False and skips
    ''' the rest of that level, while a False from a subfolder is recorded but copying of the
    ''' remaining siblings continues.
    ''' </summary>
    Public Function CopyDirectory(ByVal sourceDirName As String, ByVal destDirName As String) As Object
        Dim res As Object = True
        Try
            If Not System.IO.Directory.Exists(destDirName) Then
                System.IO.Directory.CreateDirectory(destDirName)
                ' Attributes are copied from the source only when the destination is newly
                ' created; an existing destination keeps its own.
                System.IO.File.SetAttributes(destDirName, System.IO.File.GetAttributes(sourceDirName))
            End If


            ' Adds a trailing separator so file and folder names can be appended, e.g. "C:\dst"
            ' becomes "C:\dst\" and "C:\dst\a.txt" follows.
            If destDirName(destDirName.Length - 1) <> System.IO.Path.DirectorySeparatorChar Then
                destDirName = destDirName & System.IO.Path.DirectorySeparatorChar
            End If


            Dim fs As String() = System.IO.Directory.GetFiles(sourceDirName)
            Dim f As String
            For Each f In fs
                ' Overwrite is True, but a read-only target file still raises an exception, which
                ' ends up in the Catch and makes the result False.
                System.IO.File.Copy(f, destDirName & System.IO.Path.GetFileName(f), True)
            Next f


            Dim dirs As String() = System.IO.Directory.GetDirectories(sourceDirName)
            Dim dir As String
            For Each dir In dirs
                ' Exact string comparison, so a path to the same folder written with different
                ' case or a trailing separator does not match and is copied.
                If (dir = sRegPath) Then
                    '雛形フォルダは取り除く
                Else
                    ' Recurses into each subfolder, building the destination path from the
                    ' subfolder's own name.
                    If CopyDirectory(dir, destDirName & System.IO.Path.GetFileName(dir)) = False Then res = False
                End If
            Next dir

        Catch
            res = False
        End Try

        Return res
    End Function


    ''' <summary>
    ''' Deletes only the files directly inside the folder; subfolders and the folder itself remain.
    ''' </summary>
    Public Sub DeleteFile(ByVal dir As String)
        '存在しないときは、何もしない
        Dim di As New IO.DirectoryInfo(dir)

        If Not IO.Directory.Exists(dir) Then
            Exit Sub
        End If
        'フォルダが読み取り専用の時は、読み取り専用を解除する
        If (di.Attributes And IO.FileAttributes.ReadOnly) = IO.FileAttributes.ReadOnly Then
            ' Setting Normal replaces every other attribute on the folder, not just read-only.
            di.Attributes = IO.FileAttributes.Normal
        End If
        For Each singleDir As IO.FileInfo In di.GetFiles()
            '読み取り専用を解除する
            If (singleDir.Attributes And IO.FileAttributes.ReadOnly) = IO.FileAttributes.ReadOnly Then
                singleDir.Attributes = IO.FileAttributes.Normal
            End If

            ' A file that is locked or cannot be deleted throws, and with no Try the exception
            ' reaches the caller with the remaining files untouched.
            singleDir.Delete()
        Next

    End Sub


    Public Sub CopyFile(ByVal sourceFileName As String, ByVal destFileName As String, ByVal overwrite As Boolean, ByVal ReadOnlyFlg As Boolean)
        ' Folder part of the destination, created below if absent so File.Copy has somewhere to
        ' write.
        Dim s_ID As String = System.IO.Path.GetDirectoryName(destFileName)

        ' Only an identical path string is skipped; the same file named another way is still
        ' copied onto itself.
        If sourceFileName = destFileName Then Exit Sub

        'コピー先を作成
        If Not System.IO.Directory.Exists(s_ID) Then
            System.IO.Directory.CreateDirectory(s_ID)
        End If

        ' A read-only target must be cleared first, otherwise File.Copy fails even with overwrite
        ' True.
        If System.IO.File.Exists(destFileName) = True Then
            Dim stfileAtt As FileAttributes = System.IO.File.GetAttributes(destFileName)
            '読み取り専用属性があるか調べる
            If (stfileAtt And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                '読み取り専用属性を解除する
                System.IO.File.SetAttributes(destFileName, System.IO.FileAttributes.Normal)
                ' If overwrite is False and the target exists, this throws, and the file is left
                ' Normal instead of read-only.
                System.IO.File.Copy(sourceFileName, destFileName, overwrite)
                '（読み取り専用属性を戻す）
                System.IO.File.SetAttributes(destFileName, System.IO.FileAttributes.ReadOnly)
            Else
                System.IO.File.Copy(sourceFileName, destFileName, overwrite)
                If ReadOnlyFlg = True Then
                    ' ReadOnly replaces the other attributes, e.g. a file marked Archive ends up
                    ' marked only ReadOnly.
                    System.IO.File.SetAttributes(destFileName, System.IO.FileAttributes.ReadOnly)
                End If
            End If
        Else
            ' No target exists yet, so the overwrite flag has no effect on this copy.
            System.IO.File.Copy(sourceFileName, destFileName, overwrite)
            If ReadOnlyFlg = True Then
                System.IO.File.SetAttributes(destFileName, System.IO.FileAttributes.ReadOnly)
            End If
        End If

    End Sub

End Module
