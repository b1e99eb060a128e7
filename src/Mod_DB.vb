' Checks and writes inspection data in a Jet (Access) database file whose connection string is
' built from sRegPath and sDBName. Chk_DB and Set_DB_RegPath each open their own connection, read
' or update one table through an updatable recordset, then close it. Set_DB chains calls to
' Set_DB_Yousiki in a fixed order: the registration table first, then a location table, then one
' table per entry of A_KANRINO, then disaster tables from H_KANRINO. Which table is used depends
' on the first two characters of the management numbers in Mod_DB_Public. A zero result at any
' step stops the chain and triggers Del_DB_Yousiki for K_KANRINO.
Option Strict Off
Option Explicit On

Partial Module Mod_DB

    ''・接続確認
    Public Function Chk_DB() As Boolean

        Dim objDB As New ADODB.Connection
        Dim objRs As New ADODB.Recordset

        Dim strCnn As String
        Dim sSelect As String

        ' The result stays False unless the recordset opens and the check row is handled, so any
        ' exception caught below returns False.
        Chk_DB = False

        ' Engine Type 5 asks Jet for the Jet 4 file format, and the file path is sRegPath joined
        ' to sDBName.
        strCnn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sRegPath & "\" & sDBName & ";Jet OLEDB:Engine Type=5;"

        Try
            objDB.Open(strCnn)   'DBファイルのパスを指定

            sSelect = "select 接続確認, 接続日時 from T_接続確認"
            With objRs
                ' A keyset cursor with optimistic locking makes the recordset updatable, which
                ' AddNew and Update below rely on.
                .Open(sSelect, objDB, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)

                ' An empty check table gets one new row marked OK with the current time.
                If .EOF Then        'レコードが無かったら
                    With objRs       '新規作成
                        .AddNew()       '新規レコード追加
                        .Fields("接続確認").Value = "OK"
                        .Fields("接続日時").Value = Now()
                        .Update()
                        Chk_DB = True
                    End With
                Else
                    With objRs
                        ' Only the first record is looked at, and its time is refreshed only when
                        ' its flag reads OK. Any other flag value still counts as a successful
                        ' connection.
                        If .Fields("接続確認").Value = "OK" Then
                            .Fields("接続日時").Value = Now
                            .Update()
                        End If
                        Chk_DB = True
                    End With
                End If

                objRs.Close()
            End With
        Catch ex As Exception
        End Try

        objRs = Nothing
        ' State is a bit mask, so the And tests the open bit, and Close runs only if Open
        ' succeeded before an exception.
        If (objDB.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
            objDB.Close()
        End If
        objDB = Nothing

    End Function

    ''登録ファイルテーブルにDBファイルのパスを保存
    '' ''引数
    ''sRegPath = DBファイルのパス
    Public Sub Set_DB_RegPath(ByVal sRegPath)

        Dim objDB As New ADODB.Connection
        Dim objRs As New ADODB.Recordset

        Dim strCnn As String
        Dim sSelect As String

        '---------------------------------------------------
        'T_登録ファイルテーブルにDBファイルのパス書き込み
        '---------------------------------------------------
        strCnn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + sRegPath & "\" & sDBName + ";" + "Jet OLEDB:Engine Type=5;"
        ' Open sits outside the Try, so a failure to open the database is not caught here and
        ' reaches the caller. Errors in the loop below are swallowed.
        objDB.Open(strCnn)

        Try
            sSelect = "select * from T_登録ファイル;"
            With objRs
                .Open(sSelect, objDB, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)

                ' Every existing row is overwritten with the same path and time, while an empty
                ' table leaves nothing written.
                Do Until .EOF

                    .Fields("REG_PATH").Value = sRegPath
                    .Fields("ADD_DATE").Value = Now()

                    .Update()

                    .MoveNext()

                Loop

                objRs.Close()
            End With
        Catch ex As Exception
        End Try

        objRs = Nothing
        ' Close is unconditional here because reaching this line means Open above did not throw.
        objDB.Close()
        objDB = Nothing

    End Sub

    ''各テーブルへのデータ書き込み主要モジュール
    '' ''引数
    ''sFilePath = 書き込むファイルのパス
    Public Function Set_DB(ByVal sFilePath) As Integer

        ' adRet always holds the code from the latest Set_DB_Yousiki call, and the final result is
        ' decided from it.
        Dim adRet As Integer
        Dim i As Integer
        Dim Ret As Integer

        Ret = 0
        adRet = 0

        ' The registration table is written first, and codes 0, 4 and 5 skip every later step.
        adRet = Set_DB_Yousiki("T_登録ファイル", sFilePath)

        If adRet = 0 Or adRet = 4 Or adRet = 5 Then
            GoTo Set_DB_End_
        End If

        ' Codes 01 to 07, 09 and 10 use G_箇所別１, code 08 uses G_箇所別２, and any other prefix skips
        ' the location step. The second argument here is the fixed text dummy, while later calls
        ' pass an array index.
        If Mid(Mod_DB_Public.K_KANRINO, 1, 2) = "01" _
            Or Mid(Mod_DB_Public.K_KANRINO, 1, 2) = "02" _
            Or Mid(Mod_DB_Public.K_KANRINO, 1, 2) = "03" _
            Or Mid(Mod_DB_Public.K_KANRINO, 1, 2) = "04" _
            Or Mid(Mod_DB_Public.K_KANRINO, 1, 2) = "05" _
            Or Mid(Mod_DB_Public.K_KANRINO, 1, 2) = "06" _
            Or Mid(Mod_DB_Public.K_KANRINO, 1, 2) = "07" _
            Or Mid(Mod_DB_Public.K_KANRINO, 1, 2) = "09" _
            Or Mid(Mod_DB_Public.K_KANRINO, 1, 2) = "10" Then

            adRet = Set_DB_Yousiki("G_箇所別１", "dummy")

            If adRet = 0 Then
                GoTo Set_DB_End_
            End If

        ElseIf Mid(Mod_DB_Public.K_KANRINO, 1, 2) = "08" Then

            adRet = Set_DB_Yousiki("G_箇所別２", "dummy")
            If adRet = 0 Then
                GoTo Set_DB_End_
            End If
        End If

        '---------------------------------------------------
        ''選定基準様式書込み
        '---------------------------------------------------
        If Mid(Mod_DB_Public.K_KANRINO, 1, 2) <> "10" Then

            '被災復旧後データ書き込み
            For i = 0 To Mod_DB_Public.A_KANRINO.Length - 1

                ' Each A_KANRINO entry goes to the table matching its code, with its index i as
                ' the second argument. Code 10 and unknown codes write nothing, and the whole loop
                ' is skipped when K_KANRINO itself starts with 10.
                Select Case Mid(Mod_DB_Public.A_KANRINO(i), 1, 2)

                    ''***** 道路防災点検（落石崩壊）*****
                    Case "01"
                        adRet = Set_DB_Yousiki("G_落石崩壊", i)

                        If adRet = 0 Then
                            GoTo Set_DB_End_
                        End If

                        ''***** 道路防災点検（岩石崩壊）*****
                    Case "02"
                        adRet = Set_DB_Yousiki("G_岩石崩壊", i)

                        If adRet = 0 Then
                            GoTo Set_DB_End_
                        End If

                        ''***** 道路防災点検（地すべり）*****
                    Case "03"
                        adRet = Set_DB_Yousiki("G_地すべり", i)

                        If adRet = 0 Then
                            GoTo Set_DB_End_
                        End If

                        ''*****道路防災点検（雪崩） *****
                    Case "04"

                        adRet = Set_DB_Yousiki("G_雪崩", i)
                        If adRet = 0 Then
                            GoTo Set_DB_End_
                        End If

                        ''***** 道路防災点検（土石流）*****
                    Case "05"
                        adRet = Set_DB_Yousiki("G_土石流", i)
                        If adRet = 0 Then
                            GoTo Set_DB_End_
                        End If

                        ''***** 道路防災点検（盛土）*****
                    Case "06"
                        adRet = Set_DB_Yousiki("G_盛土", i)

                        If adRet = 0 Then
                            GoTo Set_DB_End_
                        End If

                        ''***** 道路防災点検（擁壁）*****
                    Case "07"
                        adRet = Set_DB_Yousiki("G_擁壁", i)
                        If adRet = 0 Then
                            GoTo Set_DB_End_
                        End If

                        ''***** 道路防災点検（橋梁基礎）*****
                    Case "08"

                        adRet = Set_DB_Yousiki("G_橋梁基礎", i)
                        If adRet = 0 Then
                            GoTo Set_DB_End_
                        End If

                    Case "09"

                        adRet = Set_DB_Yousiki("G_地吹雪", i)
                        If adRet = 0 Then
                            GoTo Set_DB_End_
                        End If

                        ''例規点検
                    Case "10"


                End Select
            Next

        End If

        '被災機能回復後データ書き込み
        If Mod_Public.iHisaiRirekiFlg = 0 Then
            ' This runs only when iHisaiRirekiFlg is 0, and each H_KANRINO entry is split the same
            ' way as the location step (08 to G_被災２, the listed codes to G_被災１).
            For i = 0 To Mod_DB_Public.H_KANRINO.Length - 1
                If Mid(Mod_DB_Public.H_KANRINO(i), 1, 2) = "01" _
                    Or Mid(Mod_DB_Public.H_KANRINO(i), 1, 2) = "02" _
                    Or Mid(Mod_DB_Public.H_KANRINO(i), 1, 2) = "03" _
                    Or Mid(Mod_DB_Public.H_KANRINO(i), 1, 2) = "04" _
                    Or Mid(Mod_DB_Public.H_KANRINO(i), 1, 2) = "05" _
                    Or Mid(Mod_DB_Public.H_KANRINO(i), 1, 2) = "06" _
                    Or Mid(Mod_DB_Public.H_KANRINO(i), 1, 2) = "07" _
                    Or Mid(Mod_DB_Public.H_KANRINO(i), 1, 2) = "09" _
                    Or Mid(Mod_DB_Public.H_KANRINO(i), 1, 2) = "10" Then

                    adRet = Set_DB_Yousiki("G_被災１", i)
                    If adRet = 0 Then
                        GoTo Set_DB_End_
                    End If

                ElseIf Mid(Mod_DB_Public.H_KANRINO(i), 1, 2) = "08" Then

                    adRet = Set_DB_Yousiki("G_被災２", i)
                    If adRet = 0 Then
                        GoTo Set_DB_End_
                    End If
                End If
            Next
        End If


Set_DB_End_:

        ' A zero code from any step calls Del_DB_Yousiki for K_KANRINO with an empty second
        ' argument.
        If adRet = 0 Then
            Call Del_DB_Yousiki(Mod_DB_Public.K_KANRINO, "")
        End If


        ' Codes 1, 2, 4 and 5 pass through unchanged and anything else becomes 0. For example, a
        ' final adRet of 3 returns 0 but skips the deletion above, since that checks for 0 only.
        Select Case adRet
            Case 1
                Ret = 1
            Case 2
                Ret = 2
            Case 4
                Ret = 4
            Case 5
                Ret = 5
            Case Else
                Ret = 0
        End Select

        Set_DB = Ret

    End Function


End Module
