Imports System.Text

Public Class F_集計中

    ' Counts the sites of T_検索結果 of the owner's 道路種別, by 災害種別 (rows) and H18HYOUKA (columns),
    ' and saves the table as CSV.
    Private Sub F_集計中_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The owner must be an F_全件集計, or CType throws.
        Dim F As F_全件集計 = CType(Me.Owner, F_全件集計)
        Dim aKinds() As RadioButton = {F.全道路種別, F.都道府県_政令指定都市, F.直轄国道, F.各日本高速道路株式会社_旧JH, F.本州四国連絡高速株式会社, F.都市高速道路}
        Dim aNames() As String = {"落石崩壊", "岩石崩壊", "地すべり", "雪崩", "土石流", "盛土", "擁壁", "橋梁基礎", "地吹雪", "例規点検"}
        ' 0 means all road kinds. Any other index is matched against the third character of
        ' KANRINO.
        Dim iKind As Integer = Array.FindIndex(aKinds, Function(r) r.Checked)
        Dim objDB As New ADODB.Connection
        Dim objCmd As New ADODB.Command
        Dim objRs As ADODB.Recordset
        ' The keys are H18HYOUKA values, sorted ordinally, and they become the CSV columns. Slots
        ' 0 to 9 count 災害種別 01 to 10, and slot 10 holds the column total.
        Dim aCount As New SortedDictionary(Of String, Integer())(StringComparer.Ordinal)
        Dim sHyouka As String
        Dim iSyubetu As Integer
        Dim i As Integer
        Dim iTotal As Integer
        Dim sLine As String

        objDB.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sRegPath & "\" & sDBName & ";Jet OLEDB:Engine Type=5;")
        objCmd.ActiveConnection = objDB
        objCmd.CommandText = "select KANRINO, H18HYOUKA from T_検索結果 where KANRINO like ?"
        ' "__" skips two characters. For example, 直轄国道 at index 2 gives "__2%".
        objRs = objCmd.Execute(, New Object() {If(iKind = 0, "%", "__" & iKind & "%")})
        Do Until objRs.EOF
            sHyouka = objRs.Fields("H18HYOUKA").Value & ""
            iSyubetu = Val(Mid(objRs.Fields("KANRINO").Value, 1, 2))
            ' Sites whose first two characters are not 1 to 10 are left out of every count.
            If iSyubetu >= 1 And iSyubetu <= 10 Then
                If aCount.ContainsKey(sHyouka) = False Then aCount.Add(sHyouka, New Integer(10) {})
                aCount(sHyouka)(iSyubetu - 1) += 1
                aCount(sHyouka)(10) += 1
            End If
            objRs.MoveNext()
        Loop
        objRs.Close()
        objDB.Close()
        進行状況.Value = 進行状況.Maximum

        Dim ofd As New SaveFileDialog()
        ofd.Title = ""
        ofd.InitialDirectory = CurDir()
        ofd.FileName = "集計結果.csv"
        ofd.Filter = "CSV ファイル|*.csv"
        If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim text As System.IO.StreamWriter
            Try
                ' Code page 932 (Shift_JIS) is used so that the Japanese headings open correctly
                ' as CSV.
                text = My.Computer.FileSystem.OpenTextFileWriter(ofd.FileName, False, Encoding.GetEncoding(932))
            Catch ex As Exception
                MsgBox("ファイルを保存できませんでした。", MsgBoxStyle.Critical)
                ofd.Dispose()
                Me.Close()
                Exit Sub
            End Try
            text.WriteLine("集計種別," & aKinds(iKind).Text)
            sLine = "災害種別"
            For Each sHyouka In aCount.Keys
                sLine = sLine & "," & sHyouka
            Next
            text.WriteLine(sLine & ",計")
            For i = 0 To 10
                ' Rows 0 to 9 are the kinds. Row 10 prints the slot-10 totals, and the last column
                ' sums each row across all evaluations.
                sLine = If(i < 10, Format(i + 1, "00") & " " & aNames(i), "合計")
                iTotal = 0
                For Each aCol As Integer() In aCount.Values
                    sLine = sLine & "," & aCol(i)
                    iTotal += aCol(i)
                Next
                text.WriteLine(sLine & "," & iTotal)
            Next
            text.Close()
            MsgBox("保存しました。", MsgBoxStyle.Information)
        End If
        ofd.Dispose()
        ' The form closes whether the save ran or was cancelled.
        Me.Close()
    End Sub

End Class
