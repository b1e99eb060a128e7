Imports Microsoft.Office.Interop

''' <summary>
''' Progress dialog for checking or merging the files listed in its owner; all the work runs in its
''' Shown handler, which closes the form when it is done.
''' </summary>
Public Class F_チェック中

    Private Sub 中止_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 中止.Click
        ' Only sets the shared flag. Shown tests it before each file and Merge_MDB tests it before
        ' each site, so the current item finishes first. The DoEvents calls are what let this
        ' click be handled during the loop.
        bCheck_Canceled = True
    End Sub

    Private Sub F_チェック中_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The owner must be an F_チェックファイルパス, or CType throws. In each item, SubItems(0) is the
        ' folder and SubItems(1) is the file name.
        Dim 様式リスト As ListView = CType(Me.Owner, F_チェックファイルパス).様式リスト
        ' One result list per listed file. With no items the bound is -1, which gives an empty
        ' array.
        Dim aRows(様式リスト.Items.Count - 1) As List(Of String())
        ' A single Excel instance is shared by every workbook and quit after the loop. It is
        ' created in both modes.
        Dim xlApp As New Excel.Application
        Dim i As Integer, j As Integer, k As Integer

        ' The shared counters and flags are reset so that one run's totals do not carry into the
        ' next.
        iUwagaki = 0
        KANRINO_wk = ""
        iOKCnt = 0
        iNGCnt = 0
        bCheck_Canceled = False
        進行状況.Maximum = 様式リスト.Items.Count

        ' 中止 (or 登録を中止) leaves the remaining files unprocessed.
        For i = 0 To 様式リスト.Items.Count - 1
            ' Every file gets a list, even after a cancel, so that aErrMsg later has one entry for
            ' each listed file, in order.
            aRows(i) = New List(Of String())
            If bCheck_Canceled = False Then
                ファイル名.Text = 様式リスト.Items(i).SubItems(0).Text & "\" & 様式リスト.Items(i).SubItems(1).Text
                ' Repaints the file name and lets a pending 中止 click set bCheck_Canceled before
                ' the next file starts.
                Application.DoEvents()
                ' iRegKind 0 checks and registers a workbook. Any other value merges a database
                ' file. In merge mode, Merge_MDB moves the progress bar per site instead of per
                ' file.
                If iRegKind = 0 Then
                    Chk_Yousiki(xlApp, 様式リスト.Items(i).SubItems(0).Text, 様式リスト.Items(i).SubItems(1).Text, aRows(i))
                    進行状況.Value = i + 1
                Else
                    Merge_MDB(様式リスト.Items(i).SubItems(0).Text, 様式リスト.Items(i).SubItems(1).Text, aRows(i))
                End If
            End If
        Next
        xlApp.Quit()

        ' One entry a file, each as large as the longest, as F_エラーリスト reads them.
        iErr_idx_Max = 0
        For i = 0 To aRows.Length - 1
            ' Finds the highest row index over all files. For example, 3, 0 and 5 rows give 4. If
            ' every list is empty, Max keeps 0, so each array still has one row.
            iErr_idx_Max = Math.Max(iErr_idx_Max, aRows(i).Count - 1)
        Next
        ReDim aErrMsg(aRows.Length - 1)
        For i = 0 To aRows.Length - 1
            ' Makes an (iErr_idx_Max+1) by 7 array. Seven columns fit Merge_MDB's rows.
            ' Chk_Yousiki's six-column rows leave column 6 as Nothing, and so do rows past a
            ' file's own count.
            aErrMsg(i) = New String(iErr_idx_Max, 6) {}
            For j = 0 To aRows(i).Count - 1
                For k = 0 To aRows(i)(j).Length - 1
                    aErrMsg(i)(j, k) = aRows(i)(j)(k)
                Next
            Next
        Next

        ' Closing from Shown ends the dialog. The results remain in aErrMsg, iOKCnt and iNGCnt.
        Me.Close()
    End Sub

    ' Checks one workbook and registers it when it has no error.
    Private Sub Chk_Yousiki(ByVal xlApp As Excel.Application, ByVal sFolder As String, ByVal sFile As String, ByVal aRows As List(Of String()))
        Dim xlBook As Excel.Workbook
        Dim xlSheet As Excel.Worksheet
        Dim FILE_PATH As String
        Dim iRet As Integer

        Init_KASYO()
        Try
            ' A file that cannot be opened gets one row, counts as NG and stops here, before any
            ' sheet is read.
            xlBook = xlApp.Workbooks.Open(sFolder & "\" & sFile)
        Catch ex As Exception
            aRows.Add({sFolder, sFile, "", "", "ファイルを開けません", ""})
            iNGCnt += 1
            Exit Sub
        End Try

        ' The 箇所別 sheet is required. A missing sheet adds an error row, but the optional sheets
        ' are still read.
        xlSheet = Get_Sheet(xlBook, "箇所別")
        If xlSheet Is Nothing Then
            aRows.Add({sFolder, sFile, "箇所別", "", "シートがありません", ""})
        Else
            Read_Sheet(xlSheet, "箇所別", "K_", sFolder, sFile, aRows)
            If K_KANRINO = "" Then
                aRows.Add({sFolder, sFile, "箇所別", "KANRINO", "入力されていません", ""})
            ElseIf Not (Mid(K_KANRINO, 1, 2) Like "0[1-9]" Or Mid(K_KANRINO, 1, 2) = "10") Then
                aRows.Add({sFolder, sFile, "箇所別", "KANRINO", "災害種別が正しくありません", K_KANRINO})
            End If
        End If

        xlSheet = Get_Sheet(xlBook, "安定度調査")
        ' An absent sheet gives an argument of -1, presumably empty arrays, so the Length > 0 test
        ' below skips copying the key. A present sheet gives record 0, which Read_Sheet fills.
        ReDim_ANTEI(If(xlSheet Is Nothing, -1, 0))
        If xlSheet IsNot Nothing Then Read_Sheet(xlSheet, "安定度調査", "A_", sFolder, sFile, aRows)

        xlSheet = Get_Sheet(xlBook, "被災履歴")
        ReDim_HISAI(If(xlSheet Is Nothing, -1, 0))
        If xlSheet IsNot Nothing Then Read_Sheet(xlSheet, "被災履歴", "H_", sFolder, sFile, aRows)
        xlBook.Close()

        ' Any row at this point is an error: a missing sheet, a bad item name, a non-numeric value
        ' or a bad KANRINO. The file is counted NG and is not registered.
        If aRows.Count > 0 Then
            iNGCnt += 1
            Exit Sub
        End If

        ' Takes characters 4 to 10. For example, "05A1234567X" gives "1234567".
        K_KANRINO_4_10 = Mid(K_KANRINO, 4, 7)
        If A_KANRINO.Length > 0 Then
            A_KANRINO(0) = K_KANRINO
            A_KIKAN_N(0) = K_KIKAN_N
        End If
        If H_KANRINO.Length > 0 Then
            H_KANRINO(0) = K_KANRINO
            H_KIKAN_N(0) = K_KIKAN_N
        End If

        ' The path relative to sRegPath. It is stored by Set_DB and also used as the copy target
        ' below.
        FILE_PATH = K_KANRINO & "\" & sFile
        Try
            ' 1 means new, 2 means overwritten, 4 means skipped and 5 means stop. An exception is
            ' turned into 0 and falls to the failure case.
            iRet = Set_DB(FILE_PATH)
        Catch ex As Exception
            iRet = 0
        End Try

        Select Case iRet
            Case 1, 2
                ' The workbook is copied into sRegPath\KANRINO only after the database step
                ' succeeds.
                CopyFile(sFolder & "\" & sFile, sRegPath & "\" & FILE_PATH, True, True)
                iOKCnt += 1
                ' Success and skip rows are also added, so F_エラーリスト receives a result line for
                ' every file, not only the errors.
                aRows.Add({sFolder, sFile, "－", "", "", If(iRet = 1, "登録しました", "上書きしました")})
            Case 4
                aRows.Add({sFolder, sFile, "－", "", "", "登録しませんでした"})
            Case 5
                aRows.Add({sFolder, sFile, "－", "", "", "登録を中止しました"})
                bCheck_Canceled = True
            Case Else
                aRows.Add({sFolder, sFile, "", "", "データベースへの登録に失敗しました", ""})
                iNGCnt += 1
        End Select
    End Sub

    ' データ統合: every site of the chosen database goes into sRegPath's database.
    Private Sub Merge_MDB(ByVal sFolder As String, ByVal sFile As String, ByVal aRows As List(Of String()))
        Dim sourceDB As String = sFolder & "\" & sFile
        Dim destDB As String = sRegPath & "\" & sDBName
        Dim objDB As New ADODB.Connection
        Dim objRs As New ADODB.Recordset
        Dim aSites As New List(Of String())
        Dim sTable As String
        Dim iRet As Integer
        Dim sComment As String

        If Chk_MDBFile(sourceDB) = False Then
            ' This row has seven columns, with the message in the last one, unlike the six-column
            ' rows of Chk_Yousiki.
            aRows.Add({sFolder, sFile, "", "", "", "", "統合できるデータベースではありません"})
            iNGCnt += 1
            Exit Sub
        End If
        進行状況.Value = 0
        進行状況.Maximum = Get_MDBRecCnt(sourceDB)

        ' This connection only gathers the site keys. It is closed before any import starts.
        objDB.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sourceDB & ";Jet OLEDB:Engine Type=5;")
        For Each sTable In {"G_箇所別１", "G_箇所別２"}
            objRs.Open("select KANRINO, KIKAN_N, KIKAN_N2 from " & sTable, objDB, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
            Do Until objRs.EOF
                ' Appending "" turns Null fields into empty strings.
                aSites.Add({sTable, objRs.Fields("KANRINO").Value & "", objRs.Fields("KIKAN_N").Value & "", objRs.Fields("KIKAN_N2").Value & ""})
                objRs.MoveNext()
            Loop
            objRs.Close()
        Next
        objDB.Close()

        For Each aSite As String() In aSites
            ' Once the flag is set, the remaining sites are skipped, and the loop in Shown skips
            ' the remaining files too.
            If bCheck_Canceled = True Then Exit For
            K_KANRINO = aSite(1)
            K_KIKAN_N = aSite(2)
            K_KIKAN_N2 = aSite(3)
            K_KANRINO_4_10 = Mid(K_KANRINO, 4, 7)
            Try
                ' The site row goes first. Detail tables are imported only when it returns 1 (new)
                ' or 2 (overwritten).
                iRet = Import_Table(sourceDB, destDB, aSite(0), K_KANRINO, False, "")
                If iRet = 1 Or iRet = 2 Then
                    For Each sTable In {"G_落石崩壊", "G_岩石崩壊", "G_地すべり", "G_雪崩", "G_土石流", "G_盛土", "G_擁壁", "G_橋梁基礎", "G_地吹雪", "G_被災１", "G_被災２"}
                        ' A result of 0 or 5 from any detail table replaces iRet and stops the
                        ' loop. Other results keep the site's 1 or 2.
                        Select Case Import_Table(sourceDB, destDB, sTable, aSite(1), True, "")
                            Case 0
                                iRet = 0
                            Case 5
                                iRet = 5
                        End Select
                        If iRet = 0 Or iRet = 5 Then Exit For
                    Next
                End If
                If iRet = 1 Or iRet = 2 Then
                    ' The registration row is imported last, with sFolder. Failing here marks the
                    ' site as failed even though its tables were already copied.
                    If Import_Table(sourceDB, destDB, "T_登録ファイル", aSite(1), False, sFolder) = 0 Then iRet = 0
                End If
            Catch ex As Exception
                iRet = 0
            End Try

            Select Case iRet
                Case 1, 2
                    sComment = If(iRet = 1, "統合しました", "上書きしました")
                    iOKCnt += 1
                Case 4
                    sComment = "統合しませんでした"
                Case 5
                    sComment = "統合を中止しました"
                    bCheck_Canceled = True
                Case Else
                    sComment = "統合に失敗しました"
                    iNGCnt += 1
            End Select
            ' The columns are folder, file, KIKAN_N, KIKAN_N2, characters 4 to 10 of KANRINO, the
            ' full KANRINO and the result text.
            aRows.Add({sFolder, sFile, aSite(2), aSite(3), Mid(aSite(1), 4, 7), aSite(1), sComment})
            進行状況.Value += 1
            Application.DoEvents()
        Next
    End Sub

    Private Function Get_Sheet(ByVal xlBook As Excel.Workbook, ByVal sName As String) As Excel.Worksheet
        Try
            ' Indexing a missing sheet name throws, and that is mapped to Nothing.
            Return xlBook.Worksheets(sName)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ' A = item name, B = value, from row 1 down to the first empty A cell; each item goes into the
    ' Mod_DB_Public variable of its name with the sheet's prefix (record 0 for the A_ and H_ arrays).
    Private Sub Read_Sheet(ByVal xlSheet As Excel.Worksheet, ByVal sSheet As String, ByVal sPrefix As String, ByVal sFolder As String, ByVal sFile As String, ByVal aRows As List(Of String()))
        Dim iRow As Integer = 1
        Dim sItem As String
        Dim vValue As Object
        Dim oField As Reflection.FieldInfo
        Dim tType As Type

        ' Reading stops at the first empty A cell, so a blank row ends the sheet even if items
        ' follow it.
        Do Until xlSheet.Cells(iRow, 1).Value & "" = ""
            sItem = xlSheet.Cells(iRow, 1).Value & ""
            vValue = xlSheet.Cells(iRow, 2).Value
            ' Looks up a public shared field named prefix plus item, for example "K_" & "KANRINO".
            ' GetField matches case exactly.
            oField = GetType(Mod_DB_Public).GetField(sPrefix & sItem)
            If oField Is Nothing Then
                aRows.Add({sFolder, sFile, sSheet, sItem, "項目名が正しくありません", ""})
            Else
                ' For array fields, the value is converted to the element type and stored at index
                ' 0.
                tType = If(oField.FieldType.IsArray, oField.FieldType.GetElementType(), oField.FieldType)
                Try
                    ' String fields take the text as is. Numeric fields get 0 for an empty cell,
                    ' otherwise CDbl and then ChangeType. For example, 12.5 into an Integer field
                    ' becomes 12. Non-numeric text throws, and because the assignment never
                    ' happens, the error row shows the original cell value.
                    vValue = If(tType Is GetType(String), vValue & "", Convert.ChangeType(If(vValue & "" = "", 0, CDbl(vValue)), tType))
                    ' Index 0 exists only because Chk_Yousiki resized the A_ and H_ arrays to 0
                    ' before reading.
                    If oField.FieldType.IsArray Then CType(oField.GetValue(Nothing), Array).SetValue(vValue, 0) Else oField.SetValue(Nothing, vValue)
                Catch ex As Exception
                    aRows.Add({sFolder, sFile, sSheet, sItem, "数値を入力してください", vValue & ""})
                End Try
            End If
            iRow += 1
        Loop
    End Sub

End Class
