''' <summary>
''' Searches the registered sites and then sums them, exports them or deletes them, depending on
''' iSearchKind. 検索 refills T_検索結果 from both site tables and filters it with parameterized LIKE
''' conditions. It joins the registration-file table and fills DarrSearchResult in the same order as
''' the ListView rows. 実行 opens F_全件集計 in mode 0. In modes 1 and 2 it needs selected rows and looks
''' them up by ListView index in DarrSearchResult, so 検索 must have run first. A delete reruns the
''' search so that the list and the array stay aligned.
''' </summary>
Public Class F_検索

    Private Sub F_検索_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If iSearchKind = 0 Then '検索／集計
            実行.Text = "全件集計"
        ElseIf iSearchKind = 1 Then '切り出し
            実行.Text = "切り出し"
        ElseIf iSearchKind = 2 Then '削除
            実行.Text = "削除"
        End If
        災害種別.SelectedIndex = 0
        ' The column order matches the SubItems added in 検索_Click.
        With Me.検索結果
            .Columns.Add("管理番号", 110, HorizontalAlignment.Left)
            .Columns.Add("管理機関名（上段）", 120, HorizontalAlignment.Left)
            .Columns.Add("管理機関名（下段）", 120, HorizontalAlignment.Left)
            .Columns.Add("路線名", 120, HorizontalAlignment.Left)
            .Columns.Add("所在地", 120, HorizontalAlignment.Left)
            .Columns.Add("道路種別", 60, HorizontalAlignment.Left)
            .Columns.Add("Ｈ１８評価", 80, HorizontalAlignment.Left)
            .Columns.Add("登録ファイル", 200, HorizontalAlignment.Left)
        End With
    End Sub

    Private Sub 検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 検索.Click
        Dim sColumns As String = "KANRINO, KIKAN_N, KIKAN_N2, ROSENMEI, ADDRESS, H18HYOUKA"
        Dim objDB As New ADODB.Connection
        Dim objCmd As New ADODB.Command
        Dim objRs As ADODB.Recordset
        Dim sWhere As String = ""
        Dim aValues As New List(Of Object)
        Dim i As Integer = 0

        '検索テーブルを作り直す
        Del_T_KensakuKekka()
        ' The table is emptied and then filled from both site tables, so each search sees the
        ' current data.
        Insert_T_KensakuKekka("(" & sColumns & ") select " & sColumns & " from G_箇所別１")
        Insert_T_KensakuKekka("(" & sColumns & ") select " & sColumns & " from G_箇所別２")

        If 管理番号.Text <> "" Then
            ' Every condition is appended after "where 1 = 1", and its ? placeholders are bound by
            ' position. Values must be added in the same order as the conditions, which is why
            ' 管理機関名 adds its value twice.
            sWhere = sWhere & " and T.KANRINO like ?"
            aValues.Add("%" & 管理番号.Text & "%")
        End If
        If 管理機関名.Text <> "" Then
            sWhere = sWhere & " and (T.KIKAN_N like ? or T.KIKAN_N2 like ?)"
            aValues.Add("%" & 管理機関名.Text & "%")
            aValues.Add("%" & 管理機関名.Text & "%")
        End If
        If 路線名.Text <> "" Then
            sWhere = sWhere & " and T.ROSENMEI like ?"
            aValues.Add("%" & 路線名.Text & "%")
        End If
        If 災害種別.SelectedIndex > 0 Then
            sWhere = sWhere & " and T.KANRINO like ?"
            ' The selected index becomes the KANRINO prefix. For example, index 3 gives "03%".
            ' Index 0 means all kinds.
            aValues.Add(Format(災害種別.SelectedIndex, "00") & "%")
        End If

        objDB.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sRegPath & "\" & sDBName & ";Jet OLEDB:Engine Type=5;")
        objCmd.ActiveConnection = objDB
        objCmd.CommandText = "select T.*, F.REG_PATH, F.FILE_PATH from T_検索結果 T left join T_登録ファイル F on T.KANRINO = F.KANRINO where 1 = 1" & sWhere & " order by T.KANRINO"
        objRs = objCmd.Execute(, aValues.ToArray())

        ' The array is emptied and then grown by one per record with Preserve, so its index i
        ' matches the ListView item index.
        ReDim DarrSearchResult(-1)
        検索結果.Items.Clear()
        Do Until objRs.EOF
            ReDim Preserve DarrSearchResult(i)
            With DarrSearchResult(i)
                .TKANRINO = objRs.Fields("KANRINO").Value & ""
                .TKIKAN_N = objRs.Fields("KIKAN_N").Value & ""
                .TKIKAN_N2 = objRs.Fields("KIKAN_N2").Value & ""
                .TROSENMEI = objRs.Fields("ROSENMEI").Value & ""
                .TADDRESS = objRs.Fields("ADDRESS").Value & ""
                ' The road kind is the third character of KANRINO, the same position that F_集計中
                ' filters with "__".
                .TDOUROSYU = Mid(.TKANRINO, 3, 1)
                .TH18HYOUKA = objRs.Fields("H18HYOUKA").Value & ""
                .TREG_PATH = objRs.Fields("REG_PATH").Value & ""
                .TFILE_PATH = objRs.Fields("FILE_PATH").Value & ""
                検索結果.Items.Add(.TKANRINO).SubItems.AddRange({.TKIKAN_N, .TKIKAN_N2, .TROSENMEI, .TADDRESS, .TDOUROSYU, .TH18HYOUKA, .TFILE_PATH})
            End With
            i = i + 1
            objRs.MoveNext()
        Loop
        objRs.Close()
        objDB.Close()

        件数.Text = "該当件数：　" & i & " 件"
        If i = 0 Then
            MsgBox("該当するデータがありません。", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub 実行_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 実行.Click
        If iSearchKind = 0 Then
            Dim F_集計 As New F_全件集計
            F_集計.ShowDialog(Me)
            F_集計.Dispose()
        ElseIf 検索結果.SelectedItems.Count = 0 Then
            MsgBox("データを選択してください。", MsgBoxStyle.Exclamation)
        ElseIf iSearchKind = 1 Then
            切り出し()
        ElseIf iSearchKind = 2 Then
            If MsgBox("選択したデータを削除してよろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                For Each ite As ListViewItem In 検索結果.SelectedItems
                    ' An empty db argument makes Del_DB_Yousiki use the registered database.
                    Del_DB_Yousiki(DarrSearchResult(ite.Index).TKANRINO, "")
                Next
                MsgBox("削除しました。", MsgBoxStyle.Information)
                検索_Click(sender, e)
            End If
        End If
    End Sub

    ' The selected sites, with their workbooks, go into a new database in the chosen folder.
    Private Sub 切り出し()
        Dim oFolderBrowserDialog As New FolderBrowserDialog()
        Dim sFolder As String
        Dim sourceDB As String = sRegPath & "\" & sDBName
        Dim destDB As String

        oFolderBrowserDialog.SelectedPath = CurDir()
        If oFolderBrowserDialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            oFolderBrowserDialog.Dispose()
            Exit Sub
        End If
        sFolder = oFolderBrowserDialog.SelectedPath
        oFolderBrowserDialog.Dispose()
        destDB = sFolder & "\" & sDBName

        ' Refuses to write into a folder that already has a database, so an export never mixes
        ' with existing data.
        If System.IO.File.Exists(destDB) = True Then
            MsgBox("既にデータがあります。", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ' The new database starts as a copy of the one in sMyDir, and the selected sites are then
        ' imported into it.
        System.IO.File.Copy(sMyDir & "\" & sDBName, destDB)
        For Each ite As ListViewItem In 検索結果.SelectedItems
            With DarrSearchResult(ite.Index)
                For Each sTable As String In {"G_箇所別１", "G_箇所別２", "G_落石崩壊", "G_岩石崩壊", "G_地すべり", "G_雪崩", "G_土石流", "G_盛土", "G_擁壁", "G_橋梁基礎", "G_地吹雪", "G_被災１", "G_被災２"}
                    ' The flag is False for the two G_箇所別 tables and True for the detail tables.
                    ' Mid(…,1,5) is exactly "G_箇所別".
                    Import_Table(sourceDB, destDB, sTable, .TKANRINO, Mid(sTable, 1, 5) <> "G_箇所別", "")
                Next
                If .TFILE_PATH <> "" Then
                    ' The registration points at the export folder, and the workbook is copied to
                    ' the same relative path under it.
                    Set_DB_TFile(destDB, .TKANRINO, sFolder, .TFILE_PATH)
                    CopyFile(.TREG_PATH & "\" & .TFILE_PATH, sFolder & "\" & .TFILE_PATH, True, True)
                End If
            End With
        Next
        Me.Cursor = Cursors.Default
        MsgBox("切り出しが完了しました。", MsgBoxStyle.Information)
    End Sub

    Private Sub 閉じる_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 閉じる.Click
        Me.Close()
    End Sub

End Class
