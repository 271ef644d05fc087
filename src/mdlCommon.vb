' Shared constants, global state and helper routines used across the application. The web-update
' helpers form a round trip through the registry. RecordWebUpdateTime stores the current time as
' FORMAT_DATETIME text, and IsWebUpdateExecute later reads that text back from HKCU under REG_PATH
' and the current subject's English name, then compares it with the chosen daily, weekly or
' monthly interval. The two connection-string builders derive the index and master database paths
' from pb_sIndexFilePath, so that global must hold a full database file path before either is
' called. Option Strict Off lets the code convert between strings, dates and integers without
' explicit casts.
Option Strict Off
Option Explicit On



Partial Module mdlCommon
    '*********************************************************************
    '　定数定義
    '*********************************************************************
    'プロジェクト名
    Public Const PROJECT_NAME As String = "Xam2012"

    'DBパスワード
    Public Const DB_PASSWD As String = "YOUR_DB_PASSWORD"

    '効果音ファイル名
    Public Const SOUND_SEARCH As String = "Click4.wav"
    ''' <summary>
    ''' Like SOUND_SEARCH above, these are bare file names: PlaySound prefixes
    ''' Application.StartupPath and a backslash, so the files must sit in the executable's folder or
    ''' nothing is played.
    ''' </summary>
    Public Const SOUND_ACCIDENT As String = "Accident.wav"
    Public Const SOUND_CLICK As String = "Type.wav"

    'インデックスDBデータテーブル名
    Public Const DT_MAININDEX As String = "t_MainIndex"

    '体験版を表す文字列
    Public Const VERSION_DEMO As String = "【体験版】"

    '日付書式
    Public Const FORMAT_DATE As String = "yyyy/MM/dd"
    ''' <summary>
    ''' RecordWebUpdateTime writes timestamps with this format and IsWebUpdateExecute parses them
    ''' back, so changing it affects values already stored in the registry.
    ''' </summary>
    Public Const FORMAT_DATETIME As String = "yyyy/MM/dd HH:mm:ss"

    '***  検索定数  ***
    Public Const MAX_JK_FREEWORD As Integer = 5

    '*********************************************************************
    '　大域変数
    '*********************************************************************
    'Windows OS Platform ID
    Public pb_enumWindowsPlatformID As WindowsPlatformID

    'データベースパス
    Public pb_sIndexFilePath As String
    ''' <summary>
    ''' pb_sIndexFilePath above feeds both CreateDBConnStr and CreateMasterDBConnStr; the master
    ''' path is built by replacing its last four characters, so it is expected to end in a
    ''' four-character extension such as ".mdb".
    ''' </summary>
    Public pb_sNewIndexFilePath As String
    Public pb_sOldIndexFilePath As String
    Public pb_sOldIndexFileVersion As String
    Public pb_sOldProgramName As String

    '設定変更フラグ
    Public pb_bChangeConfigFlag As Boolean
    Public pb_bConfigWriteSuccess As Boolean

    'SQL文
    Public pb_sSQLstring As String
    Public pb_sSQLstringField As String
    Public pb_sSQLstringFrom As String
    Public pb_sSQLstringWhere As String
    Public pb_sSQLstringOrder As String
    Public pb_sSQLHistory() As String
    Public pb_iSQLHistoryCount As Integer

    'ツリー選択用ｲﾝﾃﾞｯｸｽ
    Public pb_iSearchTreeIndex As Integer = -1

    'データセット
    Public pb_dtSet As DataSet

    'テーブル連結情報
    Public pb_sTblLinkData(,) As String

    'テストトレイフォームのクロージング制御用フラグ
    Public pb_bClosingForm As Boolean = False

    '※メインアプリケーションの仕様（フィールド順など）と完全に合わせてください
    Public pb_sMappingNameTbl1() As String = New String(26) {"ﾁｪｯｸ", "新着", "編集", "解答", "年度", "校種", "県名", "大学", "学部学科", _
                                                          "日程", "大問", "分類１", "分類２", "分類３", "分類４", "分類５", "分類６", _
                                                          "分類７", "分類８", "難易度", "解答方式", "メモ", "問題ｺｰﾄﾞ", "CommonNo", _
                                                          "NyushiInfo", "FileID", "検索条件"}

    '検索条件列のインデックス
    Public Const pb_ciKensakuJokenColNum As Integer = 26

    'テストトレイの科目数
    Private pv_ciSubjectNum As Integer = 12

    '*********************************************************************
    '　Win32API関数宣言
    '*********************************************************************
    '指定ドライブのタイプをチェック
    Private Declare Function GetDriveType Lib "kernel32" Alias "GetDriveTypeA" (ByVal sDrive As String) As Short

    'To show the UAC shield icon on a button on Windows Vista and Windows 7
    Private Declare Function WIN32API_SendMessage Lib "user32" Alias "SendMessageA" ( _
                                             ByVal hWnd As Integer, _
                                             ByVal Msg As Integer, _
                                             ByVal wParam As Integer, _
                                             ByVal lParam As Integer _
                                           ) As Integer

    '*********************************************************************
    '　定数定義
    '*********************************************************************
    'ブート時年度再構築アプリ
    Public Const REBUILDDB_TOOL As String = "RebuildDB2.exe"
    Public Const REBUILDDB_ARG As String = "YOUR_REBUILD_ARG"
    Public Const BOOT_REBUILD As String = "___$$$BootRebuild$$$___.$$$"

    'レジストリパス
    Private pv_sSetValueHKLM() As String
    Public Const REG_HKCU As String = "HKEY_CURRENT_USER"
    Public Const REG_HKLM As String = "HKEY_LOCAL_MACHINE"
    ''' <summary>
    ''' IsWebUpdateExecute looks up the last update time under HKCU, in this path plus a backslash
    ''' and strctMySubject.sSubjectNameEN, so each subject keeps its own value.
    ''' </summary>
    Public Const REG_PATH As String = "SOFTWARE\LANRILOR\XAM2012"       'ST:XAM0910-0001-01
    Private Const REG_PATH2011 As String = "SOFTWARE\LANRILOR\XAM2011"
    Private Const REG_PATH2010 As String = "SOFTWARE\LANRILOR\XAM2010"
    Private Const REG_PATH2009 As String = "SOFTWARE\LANRILOR\XAM2009"
    Private Const REG_PATH2008 As String = "SOFTWARE\LANRILOR\XAM2008"
    Private Const REG_PATH2007 As String = "SOFTWARE\LANRILOR\XAM2007"
    Private Const REG_PATH2006 As String = "SOFTWARE\LANRILOR\XAM2006"
    Private Const REG_PATH2005 As String = "SOFTWARE\LANRILOR\XAM2005"
    Private Const REG_PATH2004 As String = "SOFTWARE\LANRILOR\XAM2004"
    Private Const REG_PATH2003 As String = "SOFTWARE\LANRILOR\XAM2003"
    Private Const REG_PATH2002 As String = "SOFTWARE\LANRILOR\XAM2002"
    Private Const REG_TOOL As String = "XamRegTool.exe"

    Public pb_bRefNone2012 As Boolean = False
    Public pb_bRefNone2011 As Boolean = False
    Public pb_bRefNone2010 As Boolean = False
    Public pb_bRefNone2009 As Boolean = False
    Public pb_bRefNone2008 As Boolean = False
    Public pb_bRefNone2007 As Boolean = False
    Public pb_bRefNone2006 As Boolean = False
    Public pb_bRefNone2005 As Boolean = False
    Public pb_bRefNone2004 As Boolean = False
    Public pb_bRefNone2003 As Boolean = False
    Public pb_bRefNone2002 As Boolean = False
    Public pb_bRefNone2001 As Boolean = False
    Public pb_bRefNone2000 As Boolean = False

    Public pb_nWebUpdateInfo As Integer

    Public pb_bUseProxy As Boolean = False
    Public pb_sProxyURL As String = ""
    Public pb_sProxyPort As String = ""
    Public pb_bRequestSkip As Boolean

    'メッセージタイトル定数
    Public Const MSGTTL_ERR As String = "エラー"
    Public Const MSGTTL_ASK As String = "確認"
    Public Const MSGTTL_MSG As String = "メッセージ"

    'メッセージ定数
    Public Const MSG_NORECORD As String = "該当するデータが１件もありません。"
    Public Const MSG_ERRDELNODE As String = "履歴の削除に失敗しました。"
    Public Const MSG_ERRDOCNONE As String = "ドキュメントファイルが存在しません。"
    Public Const MSG_ERREXISTWEL As String = "すでに追加されています。"
    Public Const MSG_ERREXISTWEL2 As String = "重複している問題があります。" & vbCrLf & _
                                              "重複していない問題のみ追加します。"
    Public Const MSG_ERREXISTWEL3 As String = "セットアップされていない年度の問題が含まれています。" & vbCrLf & _
                                              "該当する問題はトレイに入れることはできません。" & vbCrLf & _
                                              "セットアップされている年度の問題のみ追加します。"
    Public Const pb_csMsg_01 As String = "該当するデータが１件もありません。"
    Public Const pb_csMsg_04 As String = "テンプレートファイルが存在しません。"
    Public Const pb_csMsg_05 As String = "ドキュメントファイルが存在しません。"
    Public Const pb_csMsg_08 As String = "履歴の削除に失敗しました。"
    Public Const pb_csMsg_09 As String = "指定されたファイルが存在しません。"
    Public Const pb_csMsg_10 As String = "Acrobat Readerがインストールされていません。"
    Public Const pb_csMsg_12 As String = "編集なしの問題はテストトレイに入れられません。"
    Public Const pb_csMsg_13 As String = "編集なしの問題が含まれています。" & vbCrLf & _
                                         "これをテストトレイに入れられませんでした。"
    Public Const pb_csMsg_14 As String = "名前の長さが０です。"
    Public Const pb_csMsg_15 As String = "キー登録をすませてから実行してください。"
    Public Const pb_csMsg_15s As String = "キー登録が必要です。"
    Public Const pb_csMsg_15demo = "体験版では設定できません。"
    Public Const pb_csMsg_16 As String = "ブックマークが見つかりません。"
    Public Const pb_csMsg_17 As String = "設定したデータフォルダは存在しません。"
    Public Const pb_csMsg_19 As String = "が正常にインストールされていません。"
    Public Const pb_csMsg_20 As String = "ワープロファイルが参照先にないためテストトレイに入れられません。"
    Public Const pb_csMsg_21 As String = "ワープロファイルが参照先にない問題が含まれています。" & vbCrLf & _
                                         "これをテストトレイに入れられませんでした。"
    Public Const pb_csMsg_22 As String = "ワープロファイルが参照先にない問題や編集なしの問題が含まれています。" & vbCrLf & _
                                         "これをテストトレイに入れられませんでした。"
    Public Const pb_csMsg_23 As String = "エクスポート処理する行が多すぎます。" & vbCrLf & _
                                         "1000件以内に絞りこんでください。"
    Public Const MSG_ERRDATADIRNONE As String = "設定したデータフォルダは存在しません。"
    Public Const MSG_ERRYEARNONE As String = "検索対象とする年度が選択されていません。" & vbCrLf & _
                                             "いずれかの年度にチェックを入れてください。"
    Public Const MSG_ERRFILENONE As String = "Webアップデート対象とするファイルが選択されていません。" & vbCrLf & _
                                             "いずれかのファイルにチェックを入れてください。"
    Public Const MSG_ASKSYNCCHK As String = "データフォルダと検索対象年度の設定の同期をとりますか？"
    Public Const MSG_ERRPROXY As String = "プロキシサーバーが正しく指定されていません。"
    Public Const MSG_ERRDATAONCD As String = "問題データがハードディスクにコピーされていませんので、アップデートできません。"

    '科目
    Public strctMySubject As SUBJECT

    '*********************************************************************
    '　目次バンド用定数定義
    '*********************************************************************

    'ブックマーク（Text）  -2000
    Public pv_csBookMarkDocA() As String = New String(98) {"【１】", "【２】", "【３】", "【４】", "【５】", "【６】", "【７】", "【８】", "【９】", "【１０】", "【１１】", "【１２】", "【１３】", "【１４】", "【１５】", "【１６】", "【１７】", "【１８】", "【１９】", "【２０】", "【２１】", "【２２】", "【２３】", "【２４】", "【２５】", "【２６】", "【２７】", "【２８】", "【２９】", "【３０】", "【３１】", "【３２】", "【３３】", "【３４】", "【３５】", "【３６】", "【３７】", "【３８】", "【３９】", "【４０】", "【４１】", "【４２】", "【４３】", "【４４】", "【４５】", "【４６】", "【４７】", "【４８】", "【４９】", "【５０】", "【５１】", "【５２】", "【５３】", "【５４】", "【５５】", "【５６】", "【５７】", "【５８】", "【５９】", "【６０】", "【６１】", "【６２】", "【６３】", "【６４】", "【６５】", "【６６】", "【６７】", "【６８】", "【６９】", "【７０】", "【７１】", "【７２】", "【７３】", "【７４】", "【７５】", "【７６】", "【７７】", "【７８】", "【７９】", "【８０】", "【８１】", "【８２】", "【８３】", "【８４】", "【８５】", "【８６】", "【８７】", "【８８】", "【８９】", "【９０】", "【９１】", "【９２】", "【９３】", "【９４】", "【９５】", "【９６】", "【９７】", "【９８】", "【９９】"}
    ''' <summary>
    ''' Each bookmark array has 99 entries (bound 98), and index i holds the label for number i+1,
    ''' e.g. index 9 is 【解答１０】; this answer array lines up index for index with pv_csBookMarkDocA
    ''' above.
    ''' </summary>
    Public pv_csBookMarkAnsA() As String = New String(98) {"【解答１】", "【解答２】", "【解答３】", "【解答４】", "【解答５】", "【解答６】", "【解答７】", "【解答８】", "【解答９】", "【解答１０】", "【解答１１】", "【解答１２】", "【解答１３】", "【解答１４】", "【解答１５】", "【解答１６】", "【解答１７】", "【解答１８】", "【解答１９】", "【解答２０】", "【解答２１】", "【解答２２】", "【解答２３】", "【解答２４】", "【解答２５】", "【解答２６】", "【解答２７】", "【解答２８】", "【解答２９】", "【解答３０】", "【解答３１】", "【解答３２】", "【解答３３】", "【解答３４】", "【解答３５】", "【解答３６】", "【解答３７】", "【解答３８】", "【解答３９】", "【解答４０】", "【解答４１】", "【解答４２】", "【解答４３】", "【解答４４】", "【解答４５】", "【解答４６】", "【解答４７】", "【解答４８】", "【解答４９】", "【解答５０】", "【解答５１】", "【解答５２】", "【解答５３】", "【解答５４】", "【解答５５】", "【解答５６】", "【解答５７】", "【解答５８】", "【解答５９】", "【解答６０】", "【解答６１】", "【解答６２】", "【解答６３】", "【解答６４】", "【解答６５】", "【解答６６】", "【解答６７】", "【解答６８】", "【解答６９】", "【解答７０】", "【解答７１】", "【解答７２】", "【解答７３】", "【解答７４】", "【解答７５】", "【解答７６】", "【解答７７】", "【解答７８】", "【解答７９】", "【解答８０】", "【解答８１】", "【解答８２】", "【解答８３】", "【解答８４】", "【解答８５】", "【解答８６】", "【解答８７】", "【解答８８】", "【解答８９】", "【解答９０】", "【解答９１】", "【解答９２】", "【解答９３】", "【解答９４】", "【解答９５】", "【解答９６】", "【解答９７】", "【解答９８】", "【解答９９】"}
    ''' <summary>
    ''' The kanji-numeral version of pv_csBookMarkDocA, with the same indexing: index 0 is 【一】 and
    ''' index 98 is 【九十九】.
    ''' </summary>
    Public pv_csBookMarkDocJ() As String = New String(98) {"【一】", "【二】", "【三】", "【四】", "【五】", "【六】", "【七】", "【八】", "【九】", "【十】", "【十一】", "【十二】", "【十三】", "【十四】", "【十五】", "【十六】", "【十七】", "【十八】", "【十九】", "【二十】", "【二十一】", "【二十二】", "【二十三】", "【二十四】", "【二十五】", "【二十六】", "【二十七】", "【二十八】", "【二十九】", "【三十】", "【三十一】", "【三十二】", "【三十三】", "【三十四】", "【三十五】", "【三十六】", "【三十七】", "【三十八】", "【三十九】", "【四十】", "【四十一】", "【四十二】", "【四十三】", "【四十四】", "【四十五】", "【四十六】", "【四十七】", "【四十八】", "【四十九】", "【五十】", "【五十一】", "【五十二】", "【五十三】", "【五十四】", "【五十五】", "【五十六】", "【五十七】", "【五十八】", "【五十九】", "【六十】", "【六十一】", "【六十二】", "【六十三】", "【六十四】", "【六十五】", "【六十六】", "【六十七】", "【六十八】", "【六十九】", "【七十】", "【七十一】", "【七十二】", "【七十三】", "【七十四】", "【七十五】", "【七十六】", "【七十七】", "【七十八】", "【七十九】", "【八十】", "【八十一】", "【八十二】", "【八十三】", "【八十四】", "【八十五】", "【八十六】", "【八十七】", "【八十八】", "【八十九】", "【九十】", "【九十一】", "【九十二】", "【九十三】", "【九十四】", "【九十五】", "【九十六】", "【九十七】", "【九十八】", "【九十九】"}
    ''' <summary>
    ''' Lines up with pv_csBookMarkDocJ index for index, just as pv_csBookMarkAnsA lines up with
    ''' pv_csBookMarkDocA.
    ''' </summary>
    Public pv_csBookMarkAnsJ() As String = New String(98) {"【解答一】", "【解答二】", "【解答三】", "【解答四】", "【解答五】", "【解答六】", "【解答七】", "【解答八】", "【解答九】", "【解答十】", "【解答十一】", "【解答十二】", "【解答十三】", "【解答十四】", "【解答十五】", "【解答十六】", "【解答十七】", "【解答十八】", "【解答十九】", "【解答二十】", "【解答二十一】", "【解答二十二】", "【解答二十三】", "【解答二十四】", "【解答二十五】", "【解答二十六】", "【解答二十七】", "【解答二十八】", "【解答二十九】", "【解答三十】", "【解答三十一】", "【解答三十二】", "【解答三十三】", "【解答三十四】", "【解答三十五】", "【解答三十六】", "【解答三十七】", "【解答三十八】", "【解答三十九】", "【解答四十】", "【解答四十一】", "【解答四十二】", "【解答四十三】", "【解答四十四】", "【解答四十五】", "【解答四十六】", "【解答四十七】", "【解答四十八】", "【解答四十九】", "【解答五十】", "【解答五十一】", "【解答五十二】", "【解答五十三】", "【解答五十四】", "【解答五十五】", "【解答五十六】", "【解答五十七】", "【解答五十八】", "【解答五十九】", "【解答六十】", "【解答六十一】", "【解答六十二】", "【解答六十三】", "【解答六十四】", "【解答六十五】", "【解答六十六】", "【解答六十七】", "【解答六十八】", "【解答六十九】", "【解答七十】", "【解答七十一】", "【解答七十二】", "【解答七十三】", "【解答七十四】", "【解答七十五】", "【解答七十六】", "【解答七十七】", "【解答七十八】", "【解答七十九】", "【解答八十】", "【解答八十一】", "【解答八十二】", "【解答八十三】", "【解答八十四】", "【解答八十五】", "【解答八十六】", "【解答八十七】", "【解答八十八】", "【解答八十九】", "【解答九十】", "【解答九十一】", "【解答九十二】", "【解答九十三】", "【解答九十四】", "【解答九十五】", "【解答九十六】", "【解答九十七】", "【解答九十八】", "【解答九十九】"}

    ' Ver.2.0 ブックマーク情報の厳密化 -2004
    Public pv_csBookMark_2004() As String = New String(1) {"【問題】", "【解答】"}

    '各社帳票ダウンロード
    Public pv_csSystemTemplate() As String = New String(9) {"A4横段組", "A4縦", "A4縦段組", "B4横", "B4横段組", "B4縦", "B4縦段組", "B5横", "B5縦", "B5縦-無地"}
    Public strctUpdateLog() As UPDATE_LOG

    '優先度定数               ' ST.XAM0910-0001-01
    Public pb_sPriorityText() As String = New String() {"高", "中", "低", "必須"}

    '自動更新フラグ（既定の設定はＯＮ）
    Public pb_bAutoUpdate As Boolean = True
    Public pb_bNoAlert As Boolean = False

    '年度情報　2009.07.27  ADD
    '＜Ver.3.0 制約解除対応＞
    Public pv_strctEnabled As YEAR_OF_ENABLED

    ' ST;XAM0910-0001-01 Start

    ''' <summary>
    ''' ボタンにUACシールドアイコンを表示する
    ''' </summary>
    ''' <param name="hWnd">対象ボタンのウィンドウハンドル</param>
    ''' <remarks></remarks>
    Public Sub SetShieldIconButton(ByRef hWnd As IntPtr)

        ' The message is sent only when the platform ID captured in pb_enumWindowsPlatformID is
        ' Vista or 7, so that global must be set first. 0x160C is the Win32 BCM_SETSHIELD button
        ' message, and an lParam of 1 turns the shield icon on.
        If (pb_enumWindowsPlatformID = WindowsPlatformID.WINDOWS_VISTA Or pb_enumWindowsPlatformID = WindowsPlatformID.WINDOWS_7) = True Then
            'For the Windows Vista and Windows 7 only
            WIN32API_SendMessage(hWnd, &H160C, 0, 1)
        End If

    End Sub

    ''' <summary>
    ''' 区切り文字を付加する  
    ''' </summary>
    ''' <param name="sDir">対象文字列</param>
    ''' <returns>付加文字列</returns>
    ''' <remarks></remarks>
    Public Function GetSeparator(ByRef sDir As String) As String
        ' Returns the backslash to append rather than the joined path, so callers write sDir &
        ' GetSeparator(sDir) & name.
        Dim sSeparator As String
        sSeparator = ""
        ' "C:\Data" gives "\", while "C:\Data\" and "" give "". A Nothing argument fails on
        ' .Length, so callers must pass a string.
        If 0 < sDir.Length Then
            If Right(sDir, 1) <> "\" Then
                sSeparator = "\"
            End If
        End If
        Return sSeparator
    End Function

    ''' <summary>
    ''' Returns True when the web update is due under mode 0 (daily), 1 (weekly) or 2 (monthly). It
    ''' also returns True when no previous run is recorded, and returns False for any other mode or
    ''' when anything throws.
    ''' </summary>
    Public Function IsWebUpdateExecute(ByRef iUpdateMode As Integer) As Boolean
        'ＷｅｂUpdate実行条件を満たすか判定

        Dim bExec As Boolean
        bExec = False

        'モード値が該当なしかチェック
        If iUpdateMode < 0 Or 2 < iUpdateMode Then
            ' An out-of-range mode such as 3 or -1 jumps to the exit with bExec still False.
            GoTo Exit_Function
        End If

        Dim dtNow As DateTime
        ' Formatting Now and converting it back drops the fractional seconds, so dtNow has the
        ' same one-second precision as the stored timestamp it is compared with.
        dtNow = Format(Now, FORMAT_DATETIME)

        Try
            Dim sTemp As String
            Dim dtLast As DateTime

            'レジストリアクセス
            'ＷｅｂUpdate最終実行日時（HEKCU）取得
            sTemp = "" & _
                    My.Computer.Registry.GetValue(REG_HKCU & "\" & REG_PATH & "\" & mdlCommon.strctMySubject.sSubjectNameEN, "WebUpdateTime", "")
            ' My.Computer.Registry.GetValue returns Nothing when the key is missing and "" when
            ' the value is missing. Prefixing "" turns both into an empty string, so a first run
            ' always counts as due.
            If sTemp <> "" Then
                ' If the stored text is not a valid date, the conversion throws and the Catch
                ' below leaves bExec False, so a corrupt value stops automatic updates instead of
                ' forcing them.
                dtLast = CDate("#" & sTemp & "#")
            Else
                'レジストリに未記録の場合は条件を満たすとする
                bExec = True
                ' Jumping straight to the exit skips the interval checks, which need a real
                ' dtLast.
                GoTo Exit_Function
            End If

            ' A stored time equal to or later than now (clock moved back, or an update recorded in
            ' the same second) falls into the empty Else, and the result stays False.
            If dtLast < dtNow Then
                Select Case iUpdateMode
                    ' Daily mode means a full 24 hours, not a new calendar day. A run at 10:00 is
                    ' due again at 10:00 the next day, and at 09:00 the next day only 23 hours
                    ' have passed, so it is not due.
                    Case 0  '毎日１回

                        '前回更新より２４時間以上経過していればＯＫ
                        If dtNow >= DateAdd(DateInterval.Hour, 24, dtLast) Then
                            bExec = True
                            GoTo Exit_Function
                        End If

                    ' Weekly mode needs seven whole days, so a run made at 10:00 is due from 10:00
                    ' on the same weekday a week later.
                    Case 1  '毎週１回
                        '前回更新より７日以上経過していればＯＫ
                        If dtNow >= DateAdd(DateInterval.Day, 7, dtLast) Then
                            bExec = True
                            GoTo Exit_Function
                        End If
                    ' DateAdd with DateInterval.Month clamps to the end of a shorter month. A last
                    ' run on the 31st of a month followed by a 30-day month becomes due on the
                    ' 30th.
                    Case 2  '毎月１回
                        '前回更新から１月以上経過していればＯＫ
                        If dtNow >= DateAdd(DateInterval.Month, 1, dtLast) Then
                            ' No GoTo is needed here because this is the last case and control
                            ' reaches Exit_Function anyway.
                            bExec = True
                        End If

                End Select
            Else
                'ありえないケース
            End If
        Catch ex As Exception
        End Try

' Every path, including an exception, ends here, and bExec is True only where a check above set
' it.
Exit_Function:
        Return bExec

    End Function

    Public Sub RecordWebUpdateMode(ByRef iMode As Integer)
        'Webアップデートモードをレジストリ保存
        Try
            ' SetRegValue is called with the value name and the mode. Any exception is discarded,
            ' so the caller is not told whether the write succeeded.
            mdlCommon.SetRegValue("WebUpdateMode", iMode)
        Catch ex As Exception
        End Try

    End Sub

    Public Sub RecordWebUpdateFile(ByRef sFile As String)
        'Ｗｅｂアップデート対象ファイルをレジストリに保存
        Try
            ' As with RecordWebUpdateMode, a failure to store the file setting is discarded
            ' silently.
            mdlCommon.SetRegValue("WebUpdateFile", sFile)
        Catch ex As Exception
        End Try

    End Sub

    Public Sub RecordWebUpdateTime()
        'アップデート処理実行時間をレジストリに保存
        Try
            ' The timestamp is written as FORMAT_DATETIME text, which IsWebUpdateExecute reads
            ' back under the name "WebUpdateTime". Any error is discarded, so the next check may
            ' still count the update as due.
            mdlCommon.SetRegValue("WebUpdateTime", Format(Now, FORMAT_DATETIME))
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Plays a sound file from the application's startup folder. A missing file does nothing, and
    ''' errors during playback are ignored.
    ''' </summary>
    Public Sub PlaySound(ByVal sFileName As String)

        Dim objSound As clsSound
        ' A new clsSound is created on every call, so nothing from one playback is carried into
        ' the next.
        objSound = New clsSound()

        ' Dir returns "" when the file does not exist, so PlaySoundFile is only called for a file
        ' that is actually present.
        If Dir(Application.StartupPath & "\" & sFileName) <> "" Then
            Try
                'メインフォームがロードされてないのにフォーム上のコントロール
                'にアクセスするとエラーになるので、エラー時には何もしない
                objSound.PlaySoundFile(Application.StartupPath & "\" & sFileName)
            Catch ex As Exception
            End Try
        End If

    End Sub
    ' ST;XAM0910-0001-01 End

    ''' <summary>
    ''' インデックスデータベース（Access2000形式）への接続文字列を生成
    ''' </summary>
    ''' <returns>接続文字列</returns>
    Public Function CreateDBConnStr() As String
        ' Builds a Jet 4.0 OLE DB connection string for the index database at pb_sIndexFilePath,
        ' with DB_PASSWD as the database password. Nothing is opened here; callers pass the string
        ' to an OLE DB connection.
        CreateDBConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                          "Data Source=" & pb_sIndexFilePath & ";" & _
                          "Jet OLEDB:Database Password=" & DB_PASSWD & ";"
    End Function
    ''' <summary>
    ''' マスターデータベースへの接続文字列を生成
    ''' </summary>
    ''' <returns>接続文字列</returns>
    Public Function CreateMasterDBConnStr() As String
        ' The master database path is the index path with its last four characters replaced:
        ' "D:\Idx\index.mdb" becomes "D:\Idx\index_Master.mdb". A path shorter than four
        ' characters, or Nothing, makes Left or .Length throw.
        CreateMasterDBConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                "Data Source=" & Left(pb_sIndexFilePath, pb_sIndexFilePath.Length - 4) & "_Master.mdb;" & _
                                "Jet OLEDB:Database Password=" & DB_PASSWD & ";"
    End Function

End Module
