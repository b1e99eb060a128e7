' Shows the errors from a file check in a list view and can export them to a CSV file. The form
' must be opened with an F_チェックファイルパス owner: Shown reads that owner's 様式リスト count to walk the
' shared aErrMsg table, fills one row per entry, and fills the summary labels from iOKCnt, iNGCnt
' and iErrCnt. iRegKind picks the column layout in Load, Shown and the export, so all three must
' agree. Resize keeps the buttons and the list in step with the window size, measured from the
' size saved in Load.
Imports System.Text

Public Class F_エラーリスト

#Region "リサイズ"
    ''' <summary>
    ''' DefHeight and DefWidth hold the size at Load and act as the minimum size; VarHeight and
    ''' VarWidth hold the size last seen by Resize, so each resize applies only the change since
    ''' then.
    ''' </summary>
    Private DefHeight As Double
    Private DefWidth As Double
    Private VarHeight As Double
    Private VarWidth As Double
#End Region

    Private Sub 閉じる_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 閉じる.Click
        Me.Close()
        ' Closing this form also closes the owner form.
        Owner.Close()
    End Sub

#Region "リサイズ"
    Private Sub F_エラーリスト_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        On Error Resume Next

        ' Resize can fire before Load has saved the sizes; while they are still zero nothing is
        ' adjusted.
        If DefWidth = 0 Then Return
        If DefHeight = 0 Then Return

        '幅
        If Me.Width < DefWidth Then
            Me.Width = DefWidth
            VarWidth = DefWidth
        Else
            ' Example: with VarWidth 600, a resize to 650 gives dfw 50, so the list grows 50
            ' wider, both buttons move 50 to the right, and VarWidth becomes 650.
            Dim dfw As Double = Me.Width - VarWidth

            Me.エラーリスト.Width = Me.エラーリスト.Width + dfw
            Me.リスト出力.Left = Me.リスト出力.Left + dfw
            Me.閉じる.Left = Me.閉じる.Left + dfw

            VarWidth = Me.Width
        End If

        '   高さ
        If Me.Height < DefHeight Then
            Me.Height = DefHeight
            VarHeight = DefHeight
        Else
            ' Same delta method as for the width: the list grows taller and both buttons move down
            ' by the same amount.
            Dim dfh As Double = Me.Height - VarHeight

            Me.エラーリスト.Height = Me.エラーリスト.Height + dfh
            Me.リスト出力.Top = Me.リスト出力.Top + dfh
            Me.閉じる.Top = Me.閉じる.Top + dfh

            VarHeight = Me.Height
        End If

    End Sub
#End Region

    Private Sub F_エラーリスト_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '現在のフォームの大きさを記憶する
        Me.DefHeight = Me.Size.Height
        Me.VarHeight = Me.Size.Height
        Me.DefWidth = Me.Size.Width
        Me.VarWidth = Me.Size.Width

        With Me.エラーリスト
            'ListViewカラムヘッダー作成と位置（文字列の場合は左詰め）の指定
            .Columns.Add("フォルダ名", 100, HorizontalAlignment.Left)
            .Columns.Add("ファイル名", 150, HorizontalAlignment.Left)
            ' iRegKind 0 adds three detail columns and 1 adds four; any other value leaves only
            ' folder, file and comment.
            If (iRegKind = 0) Then
                .Columns.Add("シート名", 100, HorizontalAlignment.Left)
                .Columns.Add("項目", 150, HorizontalAlignment.Left)
                .Columns.Add("エラー内容", 150, HorizontalAlignment.Left)
            Else
                If (iRegKind = 1) Then
                    .Columns.Add("管理機関名（上段）", 150, HorizontalAlignment.Left)
                    .Columns.Add("管理機関名（下段）", 150, HorizontalAlignment.Left)
                    .Columns.Add("管理機関コード", 100, HorizontalAlignment.Left)
                    .Columns.Add("施設管理番号", 100, HorizontalAlignment.Left)
                End If
            End If
            .Columns.Add("コメント", 400, HorizontalAlignment.Left)
        End With

    End Sub

    Private Sub F_エラーリスト_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Dim i As Integer, j As Integer
        Dim cFoldName As String = ""
        Dim cFilName As String = ""
        Dim cSheetName As String = ""
        Dim cItemName As String = ""
        Dim cComment1 As String = ""
        Dim cComment2 As String = ""
        Dim cKikanCode As String = ""

        Dim idx As Integer = 0

        '-- チェック開始
        iErrCnt = 0

        ' i walks the owner's file list, and aErrMsg(i) is that file's two-dimensional table, with
        ' rows 0 to iErr_idx_Max and columns 0 to 6.
        For i = 0 To CType(Me.Owner, F_チェックファイルパス).様式リスト.Items.Count - 1

            For j = 0 To iErr_idx_Max

                cFoldName = aErrMsg(i)(j, 0)
                cFilName = aErrMsg(i)(j, 1)
                cSheetName = aErrMsg(i)(j, 2)
                cItemName = aErrMsg(i)(j, 3)
                cComment1 = aErrMsg(i)(j, 4)
                cComment2 = aErrMsg(i)(j, 5)
                If iRegKind = 1 Then
                    cKikanCode = aErrMsg(i)(j, 6)
                End If

                ' An empty folder name marks the end of this file's used rows, so it ends the
                ' inner loop and moves to the next file.
                If cFoldName = "" Then Exit For

                ' Only iRegKind 0 counts errors, and rows whose sheet name is "－" are left out of
                ' the count. Under iRegKind 1 iErrCnt stays 0, so ErrMsg ends up hidden.
                If iRegKind = 0 And cSheetName <> "－" Then
                    iErrCnt += 1
                End If

                'ListViewアイテムの追加と値のセット
                With Me.エラーリスト
                    '１列目はAddする
                    .Items.Add(cFoldName, idx)
                    '２列目以降はSubItemsにAddする
                    .Items(idx).SubItems.Add(cFilName)
                    ' Each row gets five sub-items, plus a sixth under iRegKind 1; the export
                    ' reads SubItems(0) to (5) or (6) in the same order.
                    .Items(idx).SubItems.Add(cSheetName)
                    .Items(idx).SubItems.Add(cItemName)
                    .Items(idx).SubItems.Add(cComment1)
                    .Items(idx).SubItems.Add(cComment2)
                    If iRegKind = 1 Then
                        .Items(idx).SubItems.Add(cKikanCode)
                    End If
                End With

                'リストボックスのカーソル位置を移動
                idx += 1

            Next
        Next


        If iRegKind = 0 Then
            Me.エラー無し件数.Text = "：　" & iOKCnt & "ファイル（登録済み）"
            Me.エラー有り件数.Text = "：　" & iNGCnt & "ファイル（エラー数　" & iErrCnt & "項目）"
        ElseIf iRegKind = 1 Then
            Me.エラー無し件数.Text = "：　" & iOKCnt & "データ（統合済み）"
            Me.エラー有り件数.Text = "：　" & iNGCnt & "データ"
            ' Under iRegKind 1 only the no-error count is shown. ErrMsg set here is overridden by
            ' the iErrCnt test below.
            Me.エラー有りラベル.Visible = False
            Me.エラー有り件数.Visible = False
            Me.ErrMsg.Visible = False
        End If

        If iErrCnt > 0 Then
            Me.ErrMsg.Visible = True
        Else
            Me.ErrMsg.Visible = False
        End If

    End Sub

    Private Sub リスト出力_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles リスト出力.Click
        'チェックリスト出力機能

        Dim ofd As New SaveFileDialog()

        ofd.Title = ""
        'デフォルトのフォルダを指定する
        ofd.InitialDirectory = CurDir()
        ofd.FileName = "CheckList.csv"
        ofd.Filter = "CSV ファイル|*.csv"

        ' Any result other than Cancel goes on to write the file.
        If ofd.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Dim text As System.IO.StreamWriter
            Try
                ' False overwrites any file already there. Code page 932 writes Japanese text as
                ' Shift_JIS.
                text = My.Computer.FileSystem.OpenTextFileWriter(ofd.FileName, False, Encoding.GetEncoding(932))
            Catch ex As Exception
                ' If the file cannot be opened, it shows a message, resets the cursor and returns
                ' without writing.
                MsgBox("ファイルを保存できませんでした。", MsgBoxStyle.Critical)
                Me.Cursor = System.Windows.Forms.Cursors.Default
                ofd.Dispose()
                Exit Sub
            End Try

            '-- 追加情報
            Dim strLineData As String = ""
            strLineData = strLineData & "ファイル数,"
            ' The first summary line gives the number of files in the owner's list, not the number
            ' of rows.
            strLineData = strLineData & CType(Me.Owner, F_チェックファイルパス).様式リスト.Items.Count
            text.WriteLine(strLineData)

            strLineData = ""
            If iRegKind = 0 Then
                strLineData = strLineData & "エラー無ファイル数（登録済み）,"
            ElseIf iRegKind = 1 Then
                strLineData = strLineData & "エラー無データ数（統合済み）,"
            End If
            strLineData = strLineData & iOKCnt
            text.WriteLine(strLineData)

            strLineData = ""
            ' The error-file count and the error count are written only for iRegKind 0, matching
            ' the labels shown in Shown.
            If iRegKind = 0 Then
                strLineData = strLineData & "エラー有ファイル数,"
                strLineData = strLineData & iNGCnt
                text.WriteLine(strLineData)
            End If

            strLineData = ""
            If iRegKind = 0 Then
                strLineData = strLineData & "エラー数,"
                strLineData = strLineData & iErrCnt
                text.WriteLine(strLineData)
            End If

            strLineData = ""
            ' A blank line separates the summary block from the table header.
            text.WriteLine(strLineData)

            strLineData = ""
            strLineData = strLineData & "フォルダ名,"
            strLineData = strLineData & "ファイル名,"
            If iRegKind = 0 Then
                strLineData = strLineData & "シート名,"
                strLineData = strLineData & "項目,"
                strLineData = strLineData & "エラー内容,"
            ElseIf iRegKind = 1 Then
                strLineData = strLineData & "管理機関名（上段）,"
                strLineData = strLineData & "管理機関名（下段）,"
                strLineData = strLineData & "管理機関コード,"
                strLineData = strLineData & "施設管理番号,"
            End If
            strLineData = strLineData & "コメント"
            text.WriteLine(strLineData)

            Dim Eitem As ListViewItem
            For Each Eitem In Me.エラーリスト.Items
                strLineData = ""
                'リストの項目を出力
                strLineData = strLineData & Eitem.SubItems(0).Text & ","
                strLineData = strLineData & Eitem.SubItems(1).Text & ","
                strLineData = strLineData & Eitem.SubItems(2).Text & ","
                strLineData = strLineData & Eitem.SubItems(3).Text & ","
                strLineData = strLineData & Eitem.SubItems(4).Text & ","
                If iRegKind = 0 Then
                    strLineData = strLineData & Eitem.SubItems(5).Text
                ElseIf iRegKind = 1 Then
                    strLineData = strLineData & Eitem.SubItems(5).Text & ","
                    strLineData = strLineData & Eitem.SubItems(6).Text
                End If
                text.WriteLine(strLineData)
            Next

            text.Close()

            MsgBox("保存しました。", MsgBoxStyle.Information)

            Me.Cursor = System.Windows.Forms.Cursors.Default

        End If

        ofd.Dispose()

    End Sub

End Class
