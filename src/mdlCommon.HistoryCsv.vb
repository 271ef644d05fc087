' Copies test history records between the TestLogIndex table and a comma-separated file, in both
' directions. Export_His_CSV reads every history row through GetAllHistory and writes one line per
' record under a fixed 16-column header. Inport_His_CSV reads such a file back: ChkCSVFormat
' counts the header's commas to pick the layout, and divideHistoryData splits each data line into
' a HISTORYINDEX. For each row whose FileNo has subject letter "P", GetMaxTestRenban and
' GetMaxTestID supply fresh keys before AddTestLogIndex inserts it. Each database helper reports
' success with an empty return string, and an error number plus a description otherwise.
Imports System.IO
Partial Module mdlCommon

    '***********************************************
    '　定数                                         
    '***********************************************
#Region "定数"
    ' データベース定数
    ' 書式定数

#End Region

    '***********************************************
    '　モジュール変数定義                           
    '***********************************************
#Region "モジュール定数定義"
    ' 科目情報
#End Region

#Region "履歴データの書き込み処理"
    ' *********************************************************************************
    '　機能：履歴データのファイルを書き込む（Export_His_CSV)
    '　引数：ByVal sCSVFileName As String　書き込み先のファイル名
    '　戻値：String = "エラーコード：エラーメッセージ"
    '　機能説明：
    '　備考：
    ' *********************************************************************************
    Public Function Export_His_CSV(ByVal sCSVFileName As String) As String

        Dim iCntPos As Integer
        Dim sBuffer As String
        Dim sErrMsg As String

        Dim sRtnVal As String
        ' Filled by GetAllHistory; the loop below walks it from 0 to UBound.
        Dim aHistory() As HISTORYINDEX = Nothing
        Dim fsKekka As FileStream = Nothing

        Try
            'すべての履歴テーブルを読み込み、配列に格納
            sErrMsg = ""
            ' A non-empty return is an error code, and sErrMsg then holds its text; both are
            ' joined as "code:message" and no file is created.
            sRtnVal = GetAllHistory(aHistory, sErrMsg)
            If sRtnVal <> "" Then
                sErrMsg = sRtnVal & ":" & sErrMsg
                Return sErrMsg
            End If
            'ファイルのオープン
            If File.Exists(sCSVFileName) Then
                ' The old file is removed first, so the output holds only this export.
                File.Delete(sCSVFileName)
            End If
            fsKekka = File.OpenWrite(sCSVFileName)
            ' Encoding.Default is the system ANSI code page; Inport_His_CSV reads with the same
            ' encoding, so the two must stay in step for the Japanese text to round-trip.
            Dim sw As New StreamWriter(fsKekka, System.Text.Encoding.Default)

            'ファイルの末尾へ
            sw.BaseStream.Seek(0, SeekOrigin.End)

            'タイトル行の作成
            sBuffer = "ﾃｽﾄｷｰ," & _
                "ﾃｽﾄID," & _
                "作成日時," & _
                "FileNo," & _
                "年度," & _
                "大学," & _
                "日程・方式," & _
                "学部・学科," & _
                "問," & _
                "検索条件," & _
                "メモ," & _
                "DaimonNo," & _
                "校種," & _
                "県," & _
                "共通問題情報," & _
                "問題作成時名称"

            'タイトル行の書き込み
            sw.WriteLine(sBuffer)

            '上記で読み込んだレコード数分論理チェックを行う
            For iCntPos = 0 To UBound(aHistory)
                '履歴情報（テストキー・ID・日付・ファイルNo・年度・大学・学部・学科）セット
                sBuffer = aHistory(iCntPos).iTestKey.ToString & ","
                sBuffer &= aHistory(iCntPos).iTestID.ToString & ","
                ' FORMAT_DATETIME is also used by AddTestLogIndex; on import the value is parsed
                ' back with CDate, so the format must be one CDate accepts.
                sBuffer &= aHistory(iCntPos).dateDate.ToString(FORMAT_DATETIME) & ","
                ' Text columns are wrapped in double quotes, while the key, ID, date and question
                ' number are not; divideHistoryData relies on this exact quoting pattern per
                ' column.
                sBuffer &= Chr(34) & aHistory(iCntPos).sFileNo & Chr(34) & ","
                sBuffer &= Chr(34) & aHistory(iCntPos).sNendoCode & Chr(34) & ","
                sBuffer &= Chr(34) & aHistory(iCntPos).sDaigakumei & Chr(34) & ","
                sBuffer &= Chr(34) & aHistory(iCntPos).sNitteiHoushiki & Chr(34) & ","
                sBuffer &= Chr(34) & aHistory(iCntPos).sGakubuGakka & Chr(34) & ","
                sBuffer &= aHistory(iCntPos).iMondaiNo & ","
                sBuffer &= Chr(34) & aHistory(iCntPos).sFindItems & Chr(34) & ","
                ' The memo column is always written as a quoted single space, so sMemo from the
                ' table is not exported.
                sBuffer &= Chr(34) & " " & Chr(34) & ","
                sBuffer &= Chr(34) & aHistory(iCntPos).sDaimonNo & Chr(34) & ","
                sBuffer &= Chr(34) & aHistory(iCntPos).sKousyuName & Chr(34) & ","
                sBuffer &= Chr(34) & aHistory(iCntPos).sPrefName & Chr(34) & ","
                sBuffer &= Chr(34) & aHistory(iCntPos).sCommonNo & Chr(34) & ","
                sBuffer &= Chr(34) & aHistory(iCntPos).sSetName & Chr(34)

                '履歴データの書き込み
                sw.WriteLine(sBuffer)
            Next iCntPos

            ' Flush pushes buffered text to the stream before both the writer and the underlying
            ' FileStream are closed.
            sw.Flush()
            sw.Close()
            fsKekka.Close()
            Return sErrMsg

            'エラートラップ
        Catch ex As Exception
            ' Err.Number and Err.Description reflect the caught exception, giving the same
            ' "code:message" shape as the GetAllHistory failure path.
            sErrMsg = CStr(Err.Number) & ":" & Err.Description
            If fsKekka IsNot Nothing Then fsKekka.Close()
            Return sErrMsg
        End Try

    End Function
#End Region

#Region "履歴データの読み込み処理"
    ' *********************************************************************************
    '　機能：履歴データのファイルを読み込む(Inport_His_CSV)
    '　引数：ByVal sCSVFileName As String　読み込み先のファイル名
    '　戻値：String
    '　機能説明：
    '　備考：
    ' *********************************************************************************
    Public Function Inport_His_CSV(ByVal sCSVFileName As String) As String

        Dim sBuffer As String           '履歴データ
        Dim iMaxTestID As Integer       'テストID履歴最大
        Dim iRecOldTestID As Integer    '旧テストID履歴
        Dim sRtnVal As String           '戻り用
        Dim bOtherSubject As Boolean     '科目異なり処理用
        Dim INPORT_YEAR As Integer      '読み込みデータのフォーマット
        Dim iMaxTestKey As Integer      'テストキー履歴最大

        ' -1 never equals a real test ID read from the file, so the first data row always triggers
        ' the test ID lookup.
        iRecOldTestID = -1
        ' Declared without a type, so srReader is Object and ReadLine/Close are resolved
        ' late-bound at run time.
        Dim srReader = Nothing
        Try
            sBuffer = ""
            bOtherSubject = False
            '検索ファイルOPEN
            Try
                srReader = New StreamReader(sCSVFileName, System.Text.Encoding.Default)
            Catch ex As Exception
                ' If the file cannot be opened, the predefined message pb_csMsg_09 is returned and
                ' nothing is read.
                sBuffer = pb_csMsg_09
                Return sBuffer
            End Try
            'ファイルの一行目（ヘッダ）読み込み
            Dim sInBuff As String = srReader.ReadLine
            ' The header decides the layout for every following line: 2004 means the extra columns
            ' are present, and 2003 means they are not.
            INPORT_YEAR = ChkCSVFormat(sInBuff)
            'ファイルの二行目以降読み込み
            sInBuff = srReader.readline
            Dim strTestHis As HISTORYINDEX
            While sInBuff IsNot Nothing
                '読み込んだデータの分割
                strTestHis = divideHistoryData(sInBuff, INPORT_YEAR)
                ' The fifth character of FileNo is the subject letter. Because each of the K, L
                ' and S clauses is combined with False, only "P" admits a row for insertion.
                If (strTestHis.sFileNo.Substring(4, 1) = "P") Or _
                   False And (strTestHis.sFileNo.Substring(4, 1) = "K") Or _
                   False And (strTestHis.sFileNo.Substring(4, 1) = "L") Or _
                   False And (strTestHis.sFileNo.Substring(4, 1) = "S") Then

                    '最大テストキー取得
                    sRtnVal = GetMaxTestRenban(iMaxTestKey, sBuffer)
                    If sRtnVal = "" Then
                        ' The maximum key is queried again for every row, so after each insert it
                        ' grows: if the table's maximum is 40, the next rows get 41, 42 and so on.
                        strTestHis.iTestKey = iMaxTestKey + 1

                        '旧テストIDと違うとき（初回も含む）
                        If iRecOldTestID <> strTestHis.iTestID Then
                            '先に最大のテストID取得
                            sRtnVal = GetMaxTestID(iMaxTestID, sBuffer)
                            ' The new test ID is looked up only when the file's test ID changes.
                            ' Consecutive rows that share an old ID therefore reuse iMaxTestID +
                            ' 1: file IDs 5, 5, 9 with a table maximum of 20 become 21, 21, 22.
                            If sRtnVal = "" Then
                                '新しいテストID保持
                                iRecOldTestID = strTestHis.iTestID
                            Else
                                srReader.close()
                                Return sRtnVal
                            End If
                        End If

                        '新しいテストIDセット
                        strTestHis.iTestID = iMaxTestID + 1

                        '履歴テーブル情報の追加
                        sRtnVal = AddTestLogIndex(strTestHis, sBuffer)
                        If sRtnVal = "" Then
                            sInBuff = srReader.readline
                            ' Continue skips the shared ReadLine at the end of the loop, which
                            ' would otherwise read a second line and drop one.
                            Continue While
                        Else
                            srReader.close()
                            ' On an insert failure the description that AddTestLogIndex put into
                            ' sBuffer is returned, not the error number in sRtnVal.
                            Return sBuffer
                        End If
                    Else
                        srReader.close()
                        Return sRtnVal
                    End If
                Else
                    ' Rows for other subjects are not inserted; the flag only changes the final
                    ' message once the loop ends.
                    bOtherSubject = True
                End If
                sInBuff = srReader.readline

            End While
            'ファイルのクローズ
            srReader.close()
            '科目異なり処理
            If bOtherSubject Then
                ' The message replaces the empty success value even though the "P" rows before and
                ' after were already inserted.
                sBuffer = "科目が異なる履歴データです。"
            End If
            Return sBuffer

            'エラートラップ
        Catch ex As Exception
            ' A parse or read failure anywhere in the loop ends the import; rows already inserted
            ' stay in the table.
            sBuffer = CStr(Err.Number) & ":" & Err.Description
            If srReader IsNot Nothing Then srReader.close()
            Return sBuffer
        End Try

    End Function
#End Region

#Region "履歴データタテ情報追加処理"
    ' *********************************************************************************
    '　機能：履歴データタテ情報の追加を行う。（AddTestLogIndex）
    '　引数：ByVal strctHistory As HISTORYINDEX　画面表示する情報を保持している構造体
    '　戻値：String
    '　機能説明：
    '　備考：
    ' *********************************************************************************
    Public Function AddTestLogIndex(ByVal strctHistory As HISTORYINDEX, _
                                     ByRef sErrMsg As String) As String  'DB用エラーメッセージ

        Dim DBCom As OleDb.OleDbCommand
        Dim DBCon As New OleDb.OleDbConnection
        Dim sql As String

        Try
            'SQL組み立てその①　INSERT文を組み立てる
            sql = "INSERT INTO TestLogIndex VALUES("
            ' No column list is given, so the 16 placeholders must match the TestLogIndex column
            ' order exactly.
            sql &= "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?"
            sql &= ")"

            'SQL組み立てその②　コネクションオープン
            DBCon.ConnectionString = CreateDBConnStr()
            DBCon.Open()

            '追加SQL(insert)実行
            DBCom = New OleDb.OleDbCommand(sql, DBCon)
            ' OleDb binds "?" placeholders by position and ignores the parameter names, so the
            ' order of these AddWithValue calls is what maps values to columns.
            DBCom.Parameters.AddWithValue("@TestKey", strctHistory.iTestKey)                                 'テストキー
            DBCom.Parameters.AddWithValue("@TestID", strctHistory.iTestID)                                   'テストID
            ' The date is stored as formatted text rather than a DateTime value.
            DBCom.Parameters.AddWithValue("@Date", strctHistory.dateDate.ToString(FORMAT_DATETIME))          '作成日時
            ' If(x, "") turns a Nothing string into an empty string, so every text column gets a
            ' value.
            DBCom.Parameters.AddWithValue("@FileNo", If(strctHistory.sFileNo, ""))                           'FileNo
            DBCom.Parameters.AddWithValue("@Nendo", If(strctHistory.sNendoCode, ""))                         '年度
            DBCom.Parameters.AddWithValue("@Daigakumei", If(strctHistory.sDaigakumei, ""))
            DBCom.Parameters.AddWithValue("@NitteiHoushiki", If(strctHistory.sNitteiHoushiki, ""))
            DBCom.Parameters.AddWithValue("@GakubuGakka", If(strctHistory.sGakubuGakka, ""))
            ' The question number is sent as text; the "#0" format prints at least one digit, so 0
            ' becomes "0".
            DBCom.Parameters.AddWithValue("@MondaiNo", Format(strctHistory.iMondaiNo, "#0"))
            DBCom.Parameters.AddWithValue("@FindItems", If(strctHistory.sFindItems, ""))                     '検索条件
            DBCom.Parameters.AddWithValue("@Memo", If(strctHistory.sMemo, ""))                               'メモ
            DBCom.Parameters.AddWithValue("@DaimonNo", If(strctHistory.sDaimonNo, ""))                       'DaimonNo
            DBCom.Parameters.AddWithValue("@KousyuName", If(strctHistory.sKousyuName, ""))                   '校種
            DBCom.Parameters.AddWithValue("@PrefName", If(strctHistory.sPrefName, ""))                       '県
            DBCom.Parameters.AddWithValue("@CommonNo", If(strctHistory.sCommonNo, ""))                       '共通問題情報
            DBCom.Parameters.AddWithValue("@SetName", If(strctHistory.sSetName, ""))                         '問題作成時もともとあった名称(データセット名)
            DBCom.ExecuteNonQuery()

            'コネクションクローズ
            DBCon.Close()
            ' On success sErrMsg is returned as the caller passed it; Inport_His_CSV passes a
            ' buffer left empty by the previous successful lookup.
            Return sErrMsg

            'エラートラップ
        Catch ex As Exception
            sErrMsg = Err.Description
            ' The error number is returned, and its description goes back through sErrMsg.
            Return CStr(Err.Number)
        Finally
            ' Finally runs on both paths; closing an already closed OleDbConnection does nothing.
            DBCon.Close()
        End Try

    End Function
#End Region

#Region "履歴データを抽出"
    ' *********************************************************************************
    '　機能：履歴データを抽出する。（divideHistoryData)
    '　引数：ByVal sBuffer As String　　履歴情報が入っている文字列
    '　戻値：HISTORYINDEX　データセットの履歴情報
    '　機能説明：
    '　備考：
    ' *********************************************************************************
    Public Function divideHistoryData(ByVal sBuffer As String, ByVal iYear As Integer) As HISTORYINDEX

        Dim iPos As Integer     '検索開始位置
        Dim iIndex As Integer
        Dim strctHistory As HISTORYINDEX    '履歴情報
        strctHistory = New HISTORYINDEX
        ' iPos always marks the first character of the current field; each step leaves it just
        ' past the comma that ends that field.
        iPos = 0
        Try
            'テストキー
            iIndex = sBuffer.IndexOf(",", iPos)
            ' For an unquoted field, the next comma ends the value: for "12,7,...", the comma is
            ' at index 2, the value is "12", and iPos becomes 3.
            strctHistory.iTestKey = CInt(sBuffer.Substring(iPos, iIndex - iPos))
            iPos = iIndex + 1

            'テストID
            iIndex = sBuffer.IndexOf(",", iPos)
            strctHistory.iTestID = CInt(sBuffer.Substring(iPos, iIndex - iPos))
            iPos = iIndex + 1

            '問題作成年月日
            iIndex = sBuffer.IndexOf(",", iPos)
            strctHistory.dateDate = CDate(sBuffer.Substring(iPos, iIndex - iPos))
            iPos = iIndex + 1

            'ファイルNo
            iIndex = sBuffer.IndexOf(Chr(34), iPos + 1)
            ' For a quoted field, iPos is on the opening quote and the search starts one later, so
            ' the first quote found closes the value. For "AB" starting at index 10, the closing
            ' quote is at 13, Substring(11, 2) gives AB, iIndex moves to the comma at 14, and iPos
            ' becomes 15. A value that contains a double quote would therefore be cut short.
            strctHistory.sFileNo = sBuffer.Substring(iPos + 1, iIndex - iPos - 1)
            iIndex += 1
            iPos = iIndex + 1

            '年度
            iIndex = sBuffer.IndexOf(Chr(34), iPos + 1)
            strctHistory.sNendoCode = sBuffer.Substring(iPos + 1, iIndex - iPos - 1)
            iIndex += 1
            iPos = iIndex + 1

            '大学名
            iIndex = sBuffer.IndexOf(Chr(34), iPos + 1)
            strctHistory.sDaigakumei = sBuffer.Substring(iPos + 1, iIndex - iPos - 1)
            iIndex += 1
            iPos = iIndex + 1

            '日程方針
            iIndex = sBuffer.IndexOf(Chr(34), iPos + 1)
            strctHistory.sNitteiHoushiki = sBuffer.Substring(iPos + 1, iIndex - iPos - 1)
            iIndex += 1
            iPos = iIndex + 1

            '学部学科
            iIndex = sBuffer.IndexOf(Chr(34), iPos + 1)
            strctHistory.sGakubuGakka = sBuffer.Substring(iPos + 1, iIndex - iPos - 1)
            iIndex += 1
            iPos = iIndex + 1

            '問番号
            iIndex = sBuffer.IndexOf(",", iPos)
            ' The question number is unquoted, matching the export layout.
            strctHistory.iMondaiNo = CInt(sBuffer.Substring(iPos, iIndex - iPos))
            iPos = iIndex + 1

            '検索条件
            iIndex = sBuffer.IndexOf(Chr(34), iPos + 1)
            strctHistory.sFindItems = sBuffer.Substring(iPos + 1, iIndex - iPos - 1)
            iIndex += 1
            iPos = iIndex + 1

            'メモ情報
            iIndex = sBuffer.IndexOf(Chr(34), iPos + 1)
            ' The memo column is read here, but with the export's layout it comes back as a single
            ' space.
            strctHistory.sMemo = sBuffer.Substring(iPos + 1, iIndex - iPos - 1)
            iIndex += 1
            ' From here the layout matters. A 2004 file carries DaimonNo, school type, prefecture,
            ' common info and set name. Otherwise those are derived: DaimonNo is the first six
            ' FileNo characters plus the question number in hex (e.g. FileNo "0401P1234" and
            ' question 12 give "0401P1C"), and set name becomes the test ID.
            iPos = iIndex + 1
            '追加情報（ダイモンＮo・校種・県・共通問題情報はデータがあるときのみ）
            If (iYear >= 2004) Then

                'ダイモンＮo
                iIndex = sBuffer.IndexOf(Chr(34), iPos + 1)
                ' These four columns must exist in a 2004-layout line; a missing closing quote
                ' makes Substring throw, which sends the whole line to the outer handler.
                strctHistory.sDaimonNo = sBuffer.Substring(iPos + 1, iIndex - iPos - 1)
                iIndex += 1
                iPos = iIndex + 1

                '校種
                iIndex = sBuffer.IndexOf(Chr(34), iPos + 1)
                strctHistory.sKousyuName = sBuffer.Substring(iPos + 1, iIndex - iPos - 1)
                iIndex += 1
                iPos = iIndex + 1

                '県
                iIndex = sBuffer.IndexOf(Chr(34), iPos + 1)
                strctHistory.sPrefName = sBuffer.Substring(iPos + 1, iIndex - iPos - 1)
                iIndex += 1
                iPos = iIndex + 1

                '共通問題情報
                iIndex = sBuffer.IndexOf(Chr(34), iPos + 1)
                strctHistory.sCommonNo = sBuffer.Substring(iPos + 1, iIndex - iPos - 1)
                iIndex += 1
                iPos = iIndex + 1

                '問題作成時もともとあった名称(データセット名)
                Try
                    iIndex = sBuffer.IndexOf(Chr(34), iPos + 1)
                    ' When there is no further quoted field, IndexOf returns -1 or the start is
                    ' past the end, and Substring throws.
                    strctHistory.sSetName = sBuffer.Substring(iPos + 1, iIndex - iPos - 1)
                    iIndex += 1
                    iPos = iIndex + 1
                Catch ex As Exception
                    ' The last quoted field read is taken as the set name, which handles a line
                    ' with one column fewer than the export writes.
                    strctHistory.sSetName = strctHistory.sCommonNo
                    strctHistory.sCommonNo = ""
                End Try
            Else
                'ダイモンＮo
                strctHistory.sDaimonNo = strctHistory.sFileNo.Substring(0, 6) & Hex(strctHistory.iMondaiNo)
                '校種
                strctHistory.sKousyuName = " "
                '県
                strctHistory.sPrefName = " "
                '共通問題情報
                strctHistory.sCommonNo = ""
                '問題作成時もともとあった名称(データセット名)
                strctHistory.sSetName = strctHistory.iTestID.ToString
            End If

            Return strctHistory

            'エラートラップ
        Catch ex As Exception
            ' The error is shown to the user, and the partly filled record is returned: fields not
            ' yet reached keep their defaults (Nothing strings, zero numbers) and the caller goes
            ' on using it.
            MsgBox("エラー：" & Err.Number & vbNewLine & Err.Description)
            Return strctHistory
        End Try

    End Function
#End Region

#Region "履歴データのフォーマット判定"
    ' *********************************************************************************
    '　機能：履歴データのヘッダ行からフォーマットを判定する（ChkCSVFormat）
    '　引数：ByVal sTitle As String　ヘッダ行の文字列
    '　戻値：Integer　2004 = 追加情報あり、2003 = 追加情報なし
    '　機能説明：
    '　備考：
    ' *********************************************************************************
    Public Function ChkCSVFormat(ByVal sTitle As String) As Integer

        Dim iCount As Integer
        Dim iPos As Integer = 0

        ' The search starts at iPos + 1, so a comma at index 0 is never counted.
        iCount = 0
        Do
            'カンマの位置を検索
            iPos = sTitle.IndexOf(",", iPos + 1)
            ' An empty file gives a Nothing header, and IndexOf then throws
            ' NullReferenceException, which is caught by Inport_His_CSV's outer handler.
            If iPos = -1 Then
                Exit Do
            End If
            iCount += 1
        Loop

        ' The export header has 15 commas (16 columns) and so returns 2004; a header of 11 columns
        ' has 10 commas and returns 2003.
        If iCount > 10 Then
            Return 2004
        End If
        Return 2003

    End Function
#End Region

#Region "履歴情報の最大値取得"
    ' *********************************************************************************
    '　機能：履歴情報の最大値を取得する（）
    '　引数：ByRef iTestKey As Integer　履歴テストキー
    '        ByRef sErrMsg As String　DBエラーメッセージ
    '　戻値：String
    '　機能説明：
    '　備考：
    ' *********************************************************************************
    Public Function GetMaxTestRenban(ByRef iTestKey As Integer, _
                               ByRef sErrMsg As String) As String

        ' The adapter's Fill opens and closes this connection itself, so no Open call is needed.
        Dim conMain As New OleDb.OleDbConnection

        Dim dsIndex As DataSet
        Dim daIndex As OleDb.OleDbDataAdapter
        Dim dtIndex As DataTable
        Dim drIndex As DataRow
        Dim iRecMax As Integer

        'データセットの設定
        dsIndex = New DataSet("DS_FILENO")

        Try
            conMain.ConnectionString = CreateDBConnStr()

            'メインインデックス（データアダプタ設定）
            Dim sSql As String = "SELECT "
            'フィールドの設定
            sSql = sSql & "MAX(TestKey) "
            ' MAX over the table always yields exactly one row, even when the table is empty.
            sSql = sSql & "FROM TestLogIndex "

            daIndex = New OleDb.OleDbDataAdapter(sSql, conMain)

            '書誌事項テーブル生成
            daIndex.Fill(dsIndex, mdlCommon.DT_MAININDEX)
            ' DT_MAININDEX is only the name used for the filled DataTable.
            dtIndex = dsIndex.Tables(mdlCommon.DT_MAININDEX)
            iRecMax = dtIndex.Rows.Count

            Try
                drIndex = dtIndex.Rows(0)
                ' On an empty table MAX returns DBNull, and converting it to Integer throws; that
                ' is the case handled below.
                iTestKey = drIndex.Item(0)
                sErrMsg = ""
            Catch ex As Exception
                ' Treating "no rows" as 0 makes the first imported key 1, and this path still
                ' counts as success.
                iTestKey = 0
                sErrMsg = ""
            End Try

            'コネクションクリーズ
            conMain.Close()
            'プライマリキー返し
            Return sErrMsg

            'エラートラップ
        Catch ex As Exception
            ' Connection or query failures return the error number as text and its description
            ' through sErrMsg.
            sErrMsg = Err.Description
            Return CStr(Err.Number)
        End Try

    End Function
#End Region

#Region "テストID取得"
    ' *********************************************************************************
    '　機能：テストIDの最大値を取得する（）
    '　引数：ByRef iTestID As Integer　履歴テストID
    '        ByRef sErrMsg As String　DBエラーメッセージ
    '　戻値：String
    '　機能説明：
    '　備考：
    ' *********************************************************************************
    Public Function GetMaxTestID(ByRef iTestID As Integer, _
                               ByRef sErrMsg As String) As String

        Dim conMain As New OleDb.OleDbConnection

        Dim dsIndex As DataSet
        Dim daIndex As OleDb.OleDbDataAdapter
        Dim dtIndex As DataTable
        Dim drIndex As DataRow
        Dim iRecMax As Integer

        'データセットの設定
        dsIndex = New DataSet("DS_FILENO")

        Try
            conMain.ConnectionString = CreateDBConnStr()

            'メインインデックス（データアダプタ設定）
            Dim sSql As String = "SELECT "
            'フィールドの設定
            sSql = sSql & "MAX(TestID) "
            ' Same pattern as GetMaxTestRenban, but over TestID; callers add one to get an unused
            ' ID.
            sSql = sSql & "FROM TestLogIndex "

            daIndex = New OleDb.OleDbDataAdapter(sSql, conMain)

            '書誌事項テーブル生成
            daIndex.Fill(dsIndex, mdlCommon.DT_MAININDEX)
            dtIndex = dsIndex.Tables(mdlCommon.DT_MAININDEX)
            iRecMax = dtIndex.Rows.Count

            Try
                drIndex = dtIndex.Rows(0)
                ' DBNull from an empty table throws here and falls to 0, so the first new test ID
                ' is 1.
                iTestID = drIndex.Item(0)
                sErrMsg = ""
            Catch ex As Exception
                iTestID = 0
                sErrMsg = ""
            End Try

            'コネクションクリーズ
            conMain.Close()
            'プライマリキー返し
            Return sErrMsg

            'エラートラップ
        Catch ex As Exception
            sErrMsg = Err.Description
            ' A non-empty return tells Inport_His_CSV to close the reader and stop the import.
            Return CStr(Err.Number)
        End Try

    End Function
#End Region

#Region "項目名の設定"
    ''' <summary>項目名の設定</summary>
    Sub Set_SubjectCode()
        Dim iCntPos As Integer
        Dim strSubject() As String           '科目名
        Dim strSubjectNameEN() As String     '科目名（英語）
        Dim strSubjectNameJP() As String     '科目名（日本語）

        ' The three arrays are parallel: the same index gives the Japanese name, the English name
        ' and the one-letter code.
        strSubjectNameJP = {"英語", "数学", "物理", "化学", "生物", "国語", "日本史", "世界史", "地理", "公民", "地学", "総合"}
        strSubjectNameEN = {"English", "Mathematics", "Physics", "Chemistry", "Biology", "Japanese", "History", "WorldHistory", "Geography", "Civics", "Earth", "General"}
        strSubject = {"E", "M", "P", "C", "B", "J", "H", "W", "G", "V", "T", "Z"}

        Try
            For iCntPos = LBound(strSubject) To UBound(strSubject)
                ' The fixed code "P" is the same subject letter Inport_His_CSV accepts, and it
                ' selects index 2 (Physics / 物理) for strctMySubject. ReadRegistry runs only after
                ' this lookup, and any exception in either is swallowed.
                If "P" = strSubject(iCntPos) Then
                    '科目コード
                    strctMySubject.sSubjectNameEN = strSubjectNameEN(iCntPos)
                    '科目名称
                    strctMySubject.sSubjectNameJP = strSubjectNameJP(iCntPos)
                    Exit For
                End If
            Next iCntPos
            'レジストリ取得
            ReadRegistry()
        Catch ex As Exception
        End Try

    End Sub
#End Region

End Module
