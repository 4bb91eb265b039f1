' Gathers the program's shared constants and a few helpers in one module, so every form can use
' them without qualification. The constants cover database and ini settings, the code values
' stored for facility kinds, benefit kinds, certification classes and flags, the titles of each
' screen and dialog, progress-dialog texts, and message-box texts, several of which are meant to
' be joined with a name, count or range at run time. Alongside them sit Npgsql connection and
' reader fields that more than one child form reads, a wrapper over the Win32 ini reader, and
' string, rounding and Japanese-era helpers. The helpers keep no state between calls, so they can
' be called in any order.
Imports System.Text
Imports Npgsql

Partial Module Module1

    '***************************************************
    ' インターフェースセクションのグローバル変数
    '***************************************************
#Region "インターフェースセクションのグローバル変数"
#Region "定数"
    'Postgres設定値
    Friend Const POSTGRES_PW As String = "<DB_PASSWORD>"
    'DBユーザー
    Friend Const SOLNERA_USER As String = "seikyu_db_user"
    '■月別入力画面で表示用
    '単価・新
    Friend Const TANKA_SAISHIN As String = "1"
    '単価・旧
    Friend Const TANKA_KYUU As String = "2"
    '単価・新（4９名）
    Friend Const TANKA_SAISHIN_4_9 As String = "3"
    '単価・旧（4９名）
    Friend Const TANKA_KYUU_4_9 As String = "4"
    '単価・新（4名以下）
    Friend Const TANKA_SAISHIN_4_1 As String = "2"
    '単価・旧（4名以下）
    Friend Const TANKA_KYUU_4_1 As String = "3"

    ''' <summary>
    ''' Named True/False pair for one display switch, so code compares against KOSHOMACRONASHI_HYOJI
    ''' or KOSHOMACRONASHI_HIHYOJI instead of bare Boolean literals; HYOJI is the True state.
    ''' </summary>
    Friend Const KOSHOMACRONASHI_HIHYOJI As Boolean = False
    Friend Const KOSHOMACRONASHI_HYOJI As Boolean = True

#Region "iniファイル 設定項目用"
    ''' <summary>
    ''' Key names inside an ini section, spelled exactly as they appear in the file;
    ''' GetPrivateProfileString below matches key names without regard to case and returns its
    ''' lpDefault when a key is absent.
    ''' </summary>
    Friend Const DBPORT As String = "Port"            'DBポート
    Friend Const INIVERSION As String = "Version"     'Iniファイルバージョン
    Friend Const DBINIVERSION As String = "Database"  'DBバージョン
    ''' <summary>
    ''' The constant called DATABASE holds the key "Connection", while the database version is read
    ''' through DBINIVERSION, whose key is "Database"; choosing by constant name alone reads the
    ''' other entry.
    ''' </summary>
    Friend Const DATABASE As String = "Connection"    '接続先
    Friend Const SOFTVERSION As String = "SoftVersion"      'ソフトバージョン
    Friend Const MASTERVERSION As String = "MasterVersion"  'マスタバージョン
#End Region
    'DBバイナリパス（32bit）
    Friend Const DB_BIN_PATH_32 As String = "C:\Program Files\PostgreSQL\9.3\bin\"
    'DBバイナリパス（64bit）
    Friend Const DB_BIN_PATH_64 As String = "C:\Program Files (x86)\PostgreSQL\9.3\bin\"
    ''' <summary>
    ''' Bare program names with no folder or extension; a full path is built by putting one of the
    ''' DB_BIN_PATH constants directly in front, as in DB_BIN_PATH_32 &amp; DB_DUMP_APP, since those
    ''' paths already end in a backslash.
    ''' </summary>
    Friend Const DB_DUMP_APP As String = "pg_dump"
    Friend Const DB_RESTORE_APP As String = "pg_restore"

    '■タイトルバー設定項目
    '選択(親)ダイアログページ
    Friend Const SUB_HEADER As String = "選択ダイアログ"

    'ログイン画面
    Friend Const LOGIN_NM As String = "ログイン"
    'メニュー画面
    Friend Const MENU_NM As String = "メニュー"
    '請求明細情報(検索画面)
    Friend Const SEIKYU_TSUKI_NM As String = "請求明細情報検索"
    '児童別請求情報(検索画面)
    Friend Const JIDOU_NM As String = "児童別請求情報検索"
    '請求情報メイン(新規登録)
    Friend Const SEIKYU_MAIN_SHINKI_NM As String = "請求情報新規登録"
    '請求情報メイン(修正・参照)
    Friend Const SEIKYU_MAIN_SYUSEI_NM As String = "請求情報修正"
    '請求(施設明細)新規登録
    Friend Const SEIKYU_SHISETSU_TOUROKU_NM As String = "請求（施設明細）情報登録"
    '請求(施設明細)情報参照
    Friend Const SEIKYU_SHISETSU_SANSHO_NM As String = "請求（施設明細）情報参照"
    '請求（児童明細）新規登録(入力可画像)
    Friend Const SEIKYU_JIDOU_SHINKI_NM As String = "請求（児童明細）情報新規登録"
    '請求（児童明細）情報修正
    Friend Const SEIKYU_JIDOU_SYUSEI_NM As String = "請求（児童明細）情報修正"
    '請求（児童明細）情報参照(入力不可写真)
    Friend Const SEIKYU_JIDOU_SANSHO_NM As String = "請求（児童明細）情報参照"
    '請求施設選択(検索画面)
    Friend Const SERCH_SHISETSU_NM As String = "施設・事業所検索"
    '児童選択
    Friend Const SERCH_JIDOU_NM As String = "児童選択"
    '帳票発行
    Friend Const CHOHYOU_NM As String = "帳票発行"
    Friend Const CSVOUTPUT_NM As String = "請求データ登録"

    '施設・事業所情報(検索)
    Friend Const SHISETSU_MASTER_NM As String = "施設・事業所情報検索"
    '施設・事業所情報(新規登録)
    Friend Const SHISETSU_MASTER_TOUROKU_NM As String = "施設・事業所情報登録"
    '施設・事業所情報(修正)
    Friend Const SHISETSU_MASTER_SYUSEI_NM As String = "施設・事業所情報修正"
    '施設・事業所情報(参照)
    Friend Const SHISETSU_MASTER_SANSHO_NM As String = "施設・事業所情報参照"
    '施設・事業所情報(履歴追加)
    Friend Const SHISETSU_MASTER_RIREKI_NM As String = "施設・事業所情報履歴追加"
    '施設・事業所情報(履歴分割)
    Friend Const SHISETSU_MASTER_KAKO_RIREKI_NM As String = "施設・事業所情報履歴分割"
    '施設・事業所情報(履歴分割)日付入力用tip
    Friend Const SHISETSU_MASTER_BUNKATSU As String = "履歴を分割する年月を入力してください。"
    '施設・事業所情報履歴一覧
    Friend Const SHISETSU_MASTER_RIREKIICHIRAN_NM As String = "施設・事業所情報履歴一覧"

    '児童情報(検索)
    Friend Const JIDOU_MASTER_NM As String = "児童情報検索"
    '児童情報(新規登録)
    Friend Const JIDOU_MASTER_TOUROKU_NM As String = "児童情報登録"
    '児童情報(修正)
    Friend Const JIDOU_MASTER_SYUSEI_NM As String = "児童情報修正"
    '児童情報(参照)
    Friend Const JIDOU_MASTER_SANSHO_NM As String = "児童情報参照"
    '児童情報(履歴追加)
    Friend Const JIDOU_MASTER_RIREKI_NM As String = "児童情報履歴追加"
    ''' <summary>
    ''' Title used when a child record is opened for copying, in the same family as the register,
    ''' edit, view and history titles around it.
    ''' </summary>
    Friend Const JIDOU_MASTER_FUKUSHA_NM As String = "児童情報複写"
    '児童情報(履歴分割)
    Friend Const JIDOU_MASTER_KAKO_RIREKI_NM As String = "児童情報履歴分割"

    '職員情報(検索)
    Friend Const SHOKUIN_MASTER_NM As String = "職員情報検索"
    '職員情報(新規登録)
    Friend Const SHOKUIN_MASTER_TOUROKU_NM As String = "職員情報登録"
    '職員情報(修正)
    Friend Const SHOKUIN_MASTER_SYUSEI_NM As String = "職員情報修正"
    '職員情報(参照)
    Friend Const SHOKUIN_MASTER_SANSHO_NM As String = "職員情報参照"
    '職員情報(履歴追加)
    Friend Const SHOKUIN_MASTER_RIREKI_NM As String = "職員情報履歴追加"
    '職員情報(履歴分割)
    Friend Const SHOKUIN_MASTER_KAKO_RIREKI_NM As String = "職員情報履歴分割"

    '開所日カレンダー情報(検索)
    Friend Const CALENDAR_MASTER_NM As String = "開所日カレンダー情報検索"
    '開所日カレンダー情報(新規登録)
    Friend Const CALENDAR_MASTER_TOUROKU_NM As String = "開所日カレンダー登録"
    '開所日カレンダー情報(修正)
    Friend Const CALENDAR_MASTER_SYUSEI_NM As String = "開所日カレンダー修正"
    '開所日カレンダー情報(参照)
    Friend Const CALENDAR_MASTER_SANSHO_NM As String = "開所日カレンダー参照"
    '月別入力
    Friend Const MONTHLY_INPUT_S_NM As String = "月別入力"
    ''' <summary>
    ''' Read-only counterpart of MONTHLY_INPUT_S_NM; the two titles differ only by the (参照) suffix.
    ''' </summary>
    Friend Const MONTHLY_INPUT_S_SANSHO_NM As String = "月別入力(参照)"
    '延長利用入力(請求用)
    Friend Const PRE_ENCHOUTIME As String = "延長利用時間登録(請求用)"
    '小計詳細情報（参照)
    Friend Const SHOKEI1_NM As String = "小計情報"
    '小計情報ダイアログ
    Friend Const SHOKEI2_NM As String = "小計ダイアログ"
    'ユーザ情報(検索)
    Friend Const USER_MASTER_NM As String = "ユーザ情報検索"
    'ユーザ情報(新規登録)
    Friend Const USER_MASTER_TOUROKU_NM As String = "ユーザ登録"
    'ユーザ情報(修正)
    Friend Const USER_MASTER_SYUSEI_NM As String = "ユーザ修正"
    'ユーザ情報(参照)
    Friend Const USER_MASTER_SANSHO_NM As String = "ユーザ参照"

    '給付単位基本情報
    Friend Const KYUHU_MASTER_NM As String = "給付単位基本情報"

    'FileZenアップロード
    Friend Const FILEZEN_NM As String = "FileZenアップロード"

    '自動更新チェック
    Friend Const UPDATE_CHECK_NM As String = "自動更新チェック"

    '■タイトルバー設定項目(印刷ダイアログページ)
    Friend Const PRINT_HEADER As String = "印刷ダイアログ"
    '対象者情報設定項目
    '児童請求書
    Friend Const PRINT_SEIKYU_JIDOU As String = "請求明細書(児童)印刷"
    '施設請求書
    Friend Const PRINT_SEIKYU_SHISETSU As String = "請求明細書(施設)印刷"
    '在籍児童名簿
    Friend Const PRINT_ZAISEKIJIDOUMEIBO As String = "在籍児童名簿印刷"
    Friend Const PRINT_KAGOMOUSHITATE As String = "過誤申立書印刷"
    '月別請求実績表
    Friend Const PRINT_TSUKIBETSUSEIKYU As String = "月別請求実績表印刷"
    '給付額通知書
    Friend Const PRINT_KYUHUGAKUTSUCHI As String = "給付額通知書印刷"
    ''' <summary>
    ''' These three outputs end in Excel rather than 印刷, marking them as spreadsheet output rather
    ''' than printed forms.
    ''' </summary>
    Friend Const PRINT_KOUSHOLIST As String = "降所一覧Excel"
    Friend Const PRINT_KOYOUJYOUKYOU As String = "雇用状況報告書Excel"
    Friend Const PRINT_HEIKINKINZOKUNENSUU As String = "平均勤続年数計算書Excel"

    'プログレスバー用(一括登録ダイアログページ)
    '個別登録タブ処理(タイトルバー)
    Friend Const SHINKI_T As String = "個別登録"
    '個別登録タブ処理（ヘッダー）
    Friend Const SHINKI_H As String = "作成したい年月を入力してください。"
    '一括登録タブ処理(タイトルバー)
    Friend Const INYOU_T As String = "一括登録"
    '一括登録タブ処理（ヘッダー）
    Friend Const INYOU_H As String = "作成したい年月を入力してください。"
    '降所一覧取込タブ処理(タイトルバー)
    Friend Const JISSEKI_T As String = "降所一覧EXCEL取込"
    '降所一覧取込タブ処理（ヘッダー）
    Friend Const JISSEKI_H As String = ""
    'プログレスバー用(プログレスバー画面)
    'プログレスバー用データ作成処理Timer利用する場合はこちら(タイトルバー)
    Friend Const PROGRESSINYOU_T As String = "データ作成"
    'プログレスバー用データ作成処理Timer利用する場合はこちら(ヘッダー)
    Friend Const PROGRESSINYOU_H As String = "処理中です..."
    'プログレスバー用データ作成処理Timer利用する場合はこちら(コメント１)
    Friend Const MESSAGEINYOU1 As String = "データを作成しています。"
    'プログレスバー用データ作成処理Timer利用する場合はこちら(コメント２)
    Friend Const MESSAGEINYOU2 As String = "しばらくお待ちください。"
    ''' <summary>
    ''' Finished-state counterpart to MESSAGEINYOU1 and MESSAGEINYOU2, which describe the running
    ''' state.
    ''' </summary>
    Friend Const MESSAGEINYOU3 As String = "データ作成処理が完了しました。"

    'プログレスバー用降所一覧取込処理Timer利用する場合はこちら(タイトルバー)
    Friend Const PROGRESSJISSEKI_T As String = "降所一覧取込"
    'プログレスバー用降所一覧取込処理Timer利用する場合はこちら(ヘッダー)
    Friend Const PROGRESSJISSEKI_H As String = "処理中です..."
    'プログレスバー用降所一覧取込処理Timer利用する場合はこちら(コメント１)
    Friend Const MESSAGEJISSEKI1 As String = "降所一覧の取込を処理しています。"
    'プログレスバー用降所一覧取込処理Timer利用する場合はこちら(コメント２)
    Friend Const MESSAGEJISSEKI2 As String = "しばらくお待ちください。"
    ''' <summary>
    ''' Finished-state counterpart to MESSAGEJISSEKI1 and MESSAGEJISSEKI2 for the pick-up list
    ''' import.
    ''' </summary>
    Friend Const MESSAGEJISSEKI3 As String = "降所一覧の取込が完了しました。"

    'プログレスバー用データ送信処理Timer利用する場合はこちら(タイトルバー)
    Friend Const PROGRESSSOUSHIN_T As String = "データ送信"
    'プログレスバー用データ送信処理Timer利用する場合はこちら(ヘッダー)
    Friend Const PROGRESSSOUSHIN_H1 As String = "データ送信中です..."
    ''' <summary>
    ''' H1 is the header while sending and H2 the header once done; the same H1/H2 split recurs for
    ''' the SAKUSEI and DBKOUSHIN sets below.
    ''' </summary>
    Friend Const PROGRESSSOUSHIN_H2 As String = "データ送信完了"
    'プログレスバー用データ送信処理Timer利用する場合はこちら(コメント１)
    Friend Const MESSAGESOUSHIN1 As String = "数十秒から数十分かかる場合があります。"
    'プログレスバー用データ送信処理Timer利用する場合はこちら(コメント２)
    Friend Const MESSAGESOUSHIN2 As String = "しばらくお待ちください。"
    ''' <summary>
    ''' MESSAGESOUSHIN3 and MESSAGESOUSHIN4 form the finished-state pair; the fourth tells the user
    ''' that OK returns to the menu screen.
    ''' </summary>
    Friend Const MESSAGESOUSHIN3 As String = "データ送信が完了しました。"
    Friend Const MESSAGESOUSHIN4 As String = "「OK」ボタンを押すとメニュー画面へ戻ります。"

    'プログレスバー用請求データ作成処理Timer利用する場合はこちら(タイトルバー)
    Friend Const PROGRESSSAKUSEI_T As String = "データ作成"
    'プログレスバー用請求データ作成処理Timer利用する場合はこちら(ヘッダー)
    Friend Const PROGRESSSAKUSEI_H1 As String = "データ作成中です..."
    Friend Const PROGRESSSAKUSEI_H2 As String = "データ作成完了"
    'プログレスバー用請求データ作成処理Timer利用する場合はこちら(コメント１)
    Friend Const MESSAGESAKUSEI1 As String = "数十秒から数分かかる場合があります。"
    'プログレスバー用請求データ作成処理Timer利用する場合はこちら(コメント２)
    Friend Const MESSAGESAKUSEI2 As String = "しばらくお待ちください。"
    Friend Const MESSAGESAKUSEI3 As String = "データ作成が完了しました。"
    ''' <summary>
    ''' Same wording as MESSAGESOUSHIN4, so the create and send sets end the same way.
    ''' </summary>
    Friend Const MESSAGESAKUSEI4 As String = "「OK」ボタンを押すとメニュー画面へ戻ります。"

    'プログレスバー用DB更新処理Timer利用する場合はこちら(タイトルバー)
    Friend Const PROGRESSDBKOUSHIN_T As String = "DB更新中"
    'プログレスバー用DB更新処理Timer利用する場合はこちら(ヘッダー)
    Friend Const PROGRESSDBKOUSHIN_H1 As String = "DB更新中です..."
    Friend Const PROGRESSDBKOUSHIN_H2 As String = "DB更新完了"
    'プログレスバー用DB更新処理Timer利用する場合はこちら(コメント１)
    Friend Const MESSAGEDBKOUSHIN1 As String = "数十秒から数分かかる場合があります。"
    'プログレスバー用DB更新処理Timer利用する場合はこちら(コメント２)
    Friend Const MESSAGEDBKOUSHIN2 As String = "しばらくお待ちください。"
    Friend Const MESSAGEDBKOUSHIN3 As String = "DB更新処理が完了しました。"
    ''' <summary>
    ''' The DB update set has no text for its fourth message, unlike the send and create sets.
    ''' </summary>
    Friend Const MESSAGEDBKOUSHIN4 As String = ""

    'VerSys.ini編集ツール
    Friend Const INI_HENSYU_T As String = "VerSys.ini編集ツール"
    ''' <summary>
    ''' Header shown above INI_HENSYU_M in the ini editing tool.
    ''' </summary>
    Friend Const INI_HENSYU_H As String = "【注意事項】"
    ''' <summary>
    ''' Two sentences joined with vbCrLf so the text shows on two lines; the second warns that
    ''' running resets the billing software's version to its initial state.
    ''' </summary>
    Friend Const INI_HENSYU_M As String = "請求ソフトのアップデートに失敗した際に使用してください。" & vbCrLf & _
                                          "実行ボタンを押下すると請求ソフトのバージョンを初期状態に戻します。"

    Friend Const TOOL_DBKOUSHIN_T As String = "DB更新処理ツール"
    ''' <summary>
    ''' Explanation and run note are split by vbCrLf; the run converts the national burden class on
    ''' child master records into the reduction class.
    ''' </summary>
    Friend Const TOOL_DBKOUSHIN_M As String = "児童情報マスタの負担区分(国)を減免区分に変更します。" & vbCrLf & _
                                              "実行ボタンを押下するとDBの更新処理を行います。"

    Friend Const TOOL_TANKAKIRIKAE_T As String = "新・旧単価切り替えツール"
    ''' <summary>
    ''' Switches which unit price set is used when billing data is created; the second line tells
    ''' users not to run it in normal use.
    ''' </summary>
    Friend Const TOOL_TANKAKIRIKAE_M As String = "請求情報作成時に使用する単価情報を切り替えます。" & vbCrLf & _
                                              "※通常利用時は実行しないでください。"

    ''' <summary>
    ''' Recovery-only tool that switches whether the price-surge setting applies when billing data
    ''' is created.
    ''' </summary>
    Friend Const TOOL_BUKKAKOTOKIRIKAE_T As String = "物価高騰切り替えツール（データ復旧専用）"
    Friend Const TOOL_BUKKAKOTOKIRIKAE_M As String = "請求情報作成時の物価高騰の有無を切り替えます。" & vbCrLf & _
                                              "※通常利用時は実行しないでください。"

    Friend Const TOOL_KOSHO_MACRONASHI_T As String = "降所一覧Excelマクロなしボタン表示ツール"
    ''' <summary>
    ''' The second line, like the other tool texts, warns against running it in normal use.
    ''' </summary>
    Friend Const TOOL_KOSHO_MACRONASHI_M As String = "降所一覧Excelマクロなしボタンを表示します。" & vbCrLf & _
                                                     "※通常利用時は実行しないでください。"

    'OBまたはZIPが選択された時の警告
    Friend Const CSZIP As String = "請求データCSVはデータサイズが大きい為、ZIPファイルを作成しました。"

    'DB保存
    Friend Const DB_BACKUP_T As String = "DB保存"
    ''' <summary>
    ''' Backup asks the user to set a password and restore asks for it again; MSG_PASSWD is the text
    ''' for a mismatch.
    ''' </summary>
    Friend Const DB_BACKUP_H As String = "パスワードを設定してください。"
    'DB復元
    Friend Const DB_RESTORE_T As String = "DB復元"
    Friend Const DB_RESTORE_H As String = "パスワードを入力してください。"

    '施設・事業所情報新規登録時に表示する「種別選択」ダイアログ
    Friend Const DB_SYUBETSU_T As String = "種別選択"
    ''' <summary>
    ''' Header of the type-selection dialog opened before registering a new facility.
    ''' </summary>
    Friend Const DB_SYUBETSU_H As String = "新規登録を行う施設の種別を選択してください。"
    '退所日設定
    Friend Const DB_TAISHO_T As String = "退所日設定"
    Friend Const DB_TAISHO_H As String = "退所日を設定してください。"

    '通番登録で保持するEXCEL種別情報
    Friend Const DATASOUSHIN As String = "データ送信"
    ''' <summary>
    ''' Stored Excel kind values; they are compared as text, so the exact wording is the key.
    ''' </summary>
    Friend Const DATASAKUSEI As String = "データ作成"

    'データ登録方法
    '追加
    Friend Const TYPETSUIKA As String = "1"
    ''' <summary>
    ''' Entry-mode codes alongside TYPETSUIKA "1": "2" for edit and "3" for view, matching the
    ''' 登録/修正/参照 titles; they are strings, so compare them with text, not numbers.
    ''' </summary>
    Friend Const TYPESYUSEI As String = "2"
    Friend Const TYPESANSHO As String = "3"

    '租税課税有無
    '区分なし
    Friend Const AZUKARINS As String = "0"
    '区分４，８課税
    Friend Const AZUKARI48 As String = "1"
    '区分６，４課税
    Friend Const AZUKARI64 As String = "2"
    '非課税
    Friend Const AZUKARITA As String = "3"

    '請求種別

    '当初
    Friend Const SEIKYUSBT_TOUSHO As String = "01"
    '追加
    Friend Const SEIKYUSBT_TSUIKA As String = "02"

    '確定しているかどうか
    Friend Const KAKUTEINO As String = "1"
    ''' <summary>
    ''' Confirmed flag: KAKUTEINO "1" is confirmed and MIKAKUTEINO "0" unconfirmed; KAKUTEINM and
    ''' MIKAKUTEINM are the labels shown for each.
    ''' </summary>
    Friend Const MIKAKUTEINO As String = "0"
    Friend Const KAKUTEINM As String = "確定"
    Friend Const MIKAKUTEINM As String = "未確定"

    ''' <summary>
    ''' Three-digit codes kept as strings, so a match needs the exact text "848", not the number
    ''' 848.
    ''' </summary>
    Friend Const TYOUSEI_JUSOU_KUNI As String = "848"
    Friend Const TYOUSEI_JUDOU_SHI As String = "849"
    Friend Const TYOUSEI_SHISETSU_SHI As String = "899"

    ''' <summary>
    ''' Named Boolean pair for the calculation tool switch, read in place of literal True/False.
    ''' </summary>
    Friend Const KeisanTool_TRUE As Boolean = True
    Friend Const KeisanTool_FALSE As Boolean = False

    '補正を登録するための最大数
    Friend Const MAXCODE As Integer = 3
    '請求年月（西暦+和暦）インデックス
    Friend Const MAXSEIKYUCODE As Integer = 7
#End Region
    ' TxtMasterData_Text_Temp
    Friend Const INPUTDATA_NM As String = "txtMasterData"
    '■備考：複数の子フォームで表示するため、グローバル変数として設定

    '接続
    Friend ncnShisetsuConn As NpgsqlConnection
    'データリーダー
    Friend ndrShisetsuData As NpgsqlDataReader

    '保育所
    Friend Const SHISETSTUKB01 As String = "01"
    '幼稚園
    Friend Const SHISETSTUKB02 As String = "02"
    '幼保連携型
    Friend Const SHISETSTUKB03 As String = "03"
    '幼稚園型
    Friend Const SHISETSTUKB04 As String = "04"
    '保育所型
    Friend Const SHISETSTUKB05 As String = "05"
    '地方裁量型
    Friend Const SHISETSTUKB06 As String = "06"
    '小規模A
    Friend Const SHISETSTUKB07 As String = "07"
    '小規模B
    Friend Const SHISETSTUKB08 As String = "08"
    '小規模C
    Friend Const SHISETSTUKB11 As String = "11"
    '事業所内A
    Friend Const SHISETSTUKB12 As String = "12"

    '家庭的保育
    Friend Const SHISETSTUKB09 As String = "09"
    '居宅訪問型保育
    Friend Const SHISETSTUKB10 As String = "10"

    '事業所内(小規模B）
    Friend Const SHISETSTUKB13 As String = "13"

    '事業所内(保育所型）
    Friend Const SHISETSTUKB14 As String = "14"

    'EXCEL用status
    Friend Const SHISETSUNM01 As String = "認定こども園（幼保連携型）"
    ''' <summary>
    ''' The numeric suffix on these names does not line up with the SHISETSTUKB codes of the same
    ''' suffix, e.g. SHISETSUNM06 is 保育所 while SHISETSTUKB01 is 保育所, so map between the two sets by
    ''' meaning, not by suffix.
    ''' </summary>
    Friend Const SHISETSUNM02 As String = "認定こども園（幼稚園型）"
    Friend Const SHISETSUNM03 As String = "認定こども園（保育所型）"
    Friend Const SHISETSUNM04 As String = "認定こども園（地方裁量型）"
    Friend Const SHISETSUNM05 As String = "幼稚園"
    Friend Const SHISETSUNM06 As String = "保育所"
    Friend Const SHISETSUNM07 As String = "家庭的保育事業"
    Friend Const SHISETSUNM08 As String = "小規模保育事業（A型）"
    Friend Const SHISETSUNM11 As String = "小規模保育事業（B型）"
    Friend Const SHISETSUNM12 As String = "小規模保育事業（C型）"

    Friend Const SHISETSUNM09 As String = "居宅訪問型保育事業"
    Friend Const SHISETSUNM10 As String = "事業所内保育事業（小規模A型）"

    Friend Const SHISETSUNM13 As String = "事業所内保育事業（小規模B型）"

    Friend Const SHISETSUNM14 As String = "事業所内保育事業（保育所型）"

    ''' <summary>
    ''' Presence flag stored as "0" for none and "1" for present, the same values as cNASHI_Value
    ''' and cARI_Value.
    ''' </summary>
    Friend Const ARINASHI_NASHI As String = "0"
    Friend Const ARINASHI_ARI As String = "1"

#Region "施設事業区分　定数"
    ''' <summary>
    ''' Second facility-kind code set: 01 to 08 mean the same kinds as SHISETSTUKB01 to 08, but from
    ''' 09 on they part ways, e.g. here "09" is small-scale C whereas SHISETSTUKB09 is family-style
    ''' care, so never mix the two sets.
    ''' </summary>
    Public Const cSHISETSU_SBT_HOIKUSHO As String = "01"
    Public Const cSHISETSU_SBT_YOUCHIEN As String = "02"
    Public Const cSHISETSU_SBT_KDM_YHRE As String = "03"
    Public Const cSHISETSU_SBT_KDM_YOUC As String = "04"
    Public Const cSHISETSU_SBT_KDM_HOIK As String = "05"
    Public Const cSHISETSU_SBT_KDM_CHIH As String = "06"
    Public Const cSHISETSU_SBT_SHOKIBOA As String = "07"
    Public Const cSHISETSU_SBT_SHOKIBOB As String = "08"
    Public Const cSHISETSU_SBT_SHOKIBOC As String = "09"
    Public Const cSHISETSU_SBT_KATEITEK As String = "10"
    Public Const cSHISETSU_SBT_KYOTAKUH As String = "11"
    Public Const cSHISETSU_SBT_JIGSHO As String = "12"

    ''' <summary>
    ''' Display names in the same order as the codes above; each _NM constant pairs with the code
    ''' constant of the same stem.
    ''' </summary>
    Public Const cSHISETSU_SBT_HOIKUSHO_NM As String = "保育所"
    Public Const cSHISETSU_SBT_YOUCHIEN_NM As String = "幼稚園"
    Public Const cSHISETSU_SBT_KDM_YHRE_NM As String = "幼保連携型認定こども園"
    Public Const cSHISETSU_SBT_KDM_YOUC_NM As String = "幼稚園型認定こども園"
    Public Const cSHISETSU_SBT_KDM_HOIK_NM As String = "保育所型認定こども園"
    Public Const cSHISETSU_SBT_KDM_CHIH_NM As String = "地方裁量型認定こども園"
    Public Const cSHISETSU_SBT_SHOKIBOA_NM As String = "小規模保育（Ａ型）"
    Public Const cSHISETSU_SBT_SHOKIBOB_NM As String = "小規模保育（Ｂ型）"
    Public Const cSHISETSU_SBT_SHOKIBOC_NM As String = "小規模保育（Ｃ型）"
    Public Const cSHISETSU_SBT_KATEITEK_NM As String = "家庭的保育"
    Public Const cSHISETSU_SBT_KYOTAKUH_NM As String = "居宅訪問型保育"
    Public Const cSHISETSU_SBT_JIGSHO_NM As String = "事業所内保育"

    'EXCEL施設種別Value
    Public Const cSHISETSU_TYPE_A As String = "09"
    ''' <summary>
    ''' The EXCEL type values 09 to 14 reuse numbers that the facility-kind codes above also use, so
    ''' the same text such as "09" means a different thing depending on which set it is checked
    ''' against; the _CSV variants take 12 to 14.
    ''' </summary>
    Public Const cSHISETSU_TYPE_B As String = "10"
    Public Const cSHISETSU_TYPE_20 As String = "11"
    Public Const cSHISETSU_TYPE_A_CSV As String = "12"
    Public Const cSHISETSU_TYPE_B_CSV As String = "13"
    Public Const cSHISETSU_TYPE_20_CSV As String = "14"

#End Region

#Region "給付種別区分　定数"
    ''' <summary>
    ''' Benefit-kind codes are text; 0 to 4 are one character, but the last is "08", so a check
    ''' against "8" would not match it.
    ''' </summary>
    Public Const cKYUFUSHUBETSU_CD_KOUTEIKAKAKU As String = "0"
    Public Const cKYUFUSHUBETSU_CD_ShiDOKUJI As String = "1"
    Public Const cKYUFUSHUBETSU_CD_ShiDOKUJI_SHISETSU As String = "2"
    Public Const cKYUFUSHUBETSU_CD_ENCHOUHOIKU As String = "3"
    Public Const cKYUFUSHUBETSU_CD_ICHIJI_AZUKARI As String = "4"
    Public Const cKYUFUSHUBETSU_CD_SONOHOKA As String = "08"

#End Region

    Friend Const KOURITSU As String = "1"
    Friend Const SHIRITSU As String = "2"

    ''' <summary>
    ''' Integers, unlike most codes in this module, so compare them with numbers, not text.
    ''' </summary>
    Friend Const KATEITEKI_HOIKUSHI As Integer = 14
    Friend Const KATEITEKI_SONOTA As Integer = 15
    Friend Const KATEITEKI_HOJOSHA As Integer = 16

#Region "認定区分　定数"
    ''' <summary>
    ''' Certification classes 1 to 3 as single-character text.
    ''' </summary>
    Public Const cNINTEI_KBN_1GOU As String = "1"
    Public Const cNINTEI_KBN_2GOU As String = "2"
    Public Const cNINTEI_KBN_3GOU As String = "3"
#End Region

#Region "有無　定数"
    ''' <summary>
    ''' Each choice has a list position (_Index) and a stored value (_Value): index 0 maps to "0"
    ''' and index 1 to "1", so a selected index converts to the stored text one for one.
    ''' </summary>
    Public Const cNASHI_Index As Integer = 0
    Public Const cNASHI_Value As String = "0"
    Public Const cARI_Index As Integer = 1
    Public Const cARI_Value As String = "1"
#End Region
#Region "チェックボックス　定数"
    ''' <summary>
    ''' Check box state as stored text: "0" off, "1" on.
    ''' </summary>
    Public Const cCheck_Off As String = "0"
    Public Const cCheck_On As String = "1"
#End Region

    '認定定員区分　定数
    Friend Const NINTEIKBN1 As Integer = 0
    Friend Const NINTEIKBN2 As Integer = 1
    Friend Const NINTEIKBN3 As Integer = 1

    '本分区分　定数
    Friend Const HONBUNKBN_HON As Integer = 1
    Friend Const HONBUNKBN_BUN As Integer = 2

    ' 分類コードテーブル用の定数
    Friend Const BUNRUICODE1_999 As String = "999"
    ''' <summary>
    ''' Classification code table keys, kept as three-digit text.
    ''' </summary>
    Friend Const BUNRUICODE1_803 As String = "803"
    Friend Const BUNRUICODE1_801 As String = "801"

    '負担区分
    Friend Const hutanKb01 As String = "01"
    ''' <summary>
    ''' Burden class codes as two-digit text; a value such as "1" without the leading zero does not
    ''' equal hutanKb01.
    ''' </summary>
    Friend Const hutanKb02 As String = "02"
    Friend Const hutanKb21 As String = "21"
    Friend Const hutanKb22 As String = "22"
    Friend Const hutanKb48 As String = "48" '2019/06/06 追加 "48","49"
    Friend Const hutanKb49 As String = "49"

    '■エラーメッセージ設定項目用
    ''共通''
    '例外が発生した際に表示するメッセージ
    Friend Const MSG_EXCEPTION As String = "エラーが発生しました。" & vbCrLf & _
                                "管理者に連絡してください。"
    'エラーが発生した際に表示するメッセージ
    Friend Const MSG_ERROR As String = "エラーが発生しました。"
    '"登録します。よろしいですか？"
    Friend Const MSG_TOUROKU1 As String = "登録します。よろしいですか？"
    '"登録が完了しました。"
    Friend Const MSG_TOUROKU2 As String = "登録が完了しました。"
    ''' <summary>
    ''' MSG_SYOKUINCHECK1 and MSG_SYOKUINCHECK2 are joined around the staff member's name, as
    ''' MSG_SYOKUINCHECK1 &amp; name &amp; MSG_SYOKUINCHECK2, giving a three-line question that asks
    ''' whether to continue.
    ''' </summary>
    Friend Const MSG_SYOKUINCHECK1 As String = "同一生年月日、同名の"
    Friend Const MSG_SYOKUINCHECK2 As String = "さんが存在します。" & vbCrLf & _
                                               "同一人物の場合は履歴追加を利用願います。" & vbCrLf & _
                                               "処理を続行しますか？"
    ''' <summary>
    ''' Shown when any history of the selected staff member has no end to its working period,
    ''' because a new history can only be added once all are closed.
    ''' </summary>
    Friend Const MSG_SOKUIN_RIREKI As String = "選択した職員の履歴の勤務期間（終了）が未設定です。" & vbCrLf & _
                                                "すべての勤務期間履歴の終了日を設定してから、履歴追加を行ってください。"
    ''' <summary>
    ''' MSG_SOKUIN_RIREKI2 and MSG_SOKUIN_RIREKI3 bracket the overlapping existing period, as
    ''' MSG_SOKUIN_RIREKI2 &amp; periodText &amp; MSG_SOKUIN_RIREKI3.
    ''' </summary>
    Friend Const MSG_SOKUIN_RIREKI2 As String = "「追加する期間が、既存の期間（"
    Friend Const MSG_SOKUIN_RIREKI3 As String = "）」と重複しています。"
    '"データを削除します。よろしいですか？"
    Friend Const MSG_SAKUJO1 As String = "データを削除します。よろしいですか？"
    '"削除が完了しました。"
    Friend Const MSG_SAKUJO2 As String = "削除が完了しました。"
    'データを複数削除する際のMessageBox.Show
    Friend Const MSG_SAKUJO3 As String = "件のデータを削除します。よろしいですか？"
    ''' <summary>
    ''' MSG_SAKUJO3 and MSG_SAKUJO4 follow a count: 3 &amp; MSG_SAKUJO3 reads 3件のデータを削除します。よろしいですか？,
    ''' and the same count before MSG_SAKUJO4 reports the result.
    ''' </summary>
    Friend Const MSG_SAKUJO4 As String = "件のデータを削除しました。"
    ''' <summary>
    ''' Deletion is refused while re-application or cancellation checks are set; the message tells
    ''' the user to clear them first.
    ''' </summary>
    Friend Const MSG_SAKUJO5 As String = "再申請、または取消データが存在します。" & vbCrLf & _
                                        "これらのデータを削除する場合は、再申請、または取消の" & vbCrLf & _
                                        "チェックを外してから再度削除を行ってください。"
    '項目一括操作（追加）（施設登録）
    Friend Const MSG_TUIKA1 As String = "データを追加しました。"
    Friend Const MSG_TUIKA2 As String = "「請求データ内容確認」タブを確認してください。"
    '項目一括操作（追加）チェックボックス未選択時
    Friend Const MSG_TUIKA3 As String = "追加を行うレコードのチェックボックスにチェックを" & vbCrLf &
                                        "入れてください。"
    '項目一括操作（追加）データなし
    Friend Const MSG_TUIKA4 As String = "追加レコードがありませんでした。" & vbCrLf

    ''月別情報入力/PAGE2関数''
    'データ送信
    '「データ送信を行います。よろしいですか？」
    Friend Const MSG_SOUSHIN1 As String = "データ送信を行います。よろしいですか？"
    ''' <summary>
    ''' Tells the user that a send is still running.
    ''' </summary>
    Friend Const MSG_SOUSHIN2 As String = "データ送信処理が完了していません。" & vbCrLf &
                                        "もうしばらくお待ちください。"
    Friend Const MSG_SOUSHIN3 As String = "データ送信処理が完了しました。"
    ''' <summary>
    ''' Reports that some records were not sent correctly and points to the send result file.
    ''' </summary>
    Friend Const MSG_SOUSHIN4 As String = "正しく送信を行えなかったデータが存在します。" & vbCrLf &
                                          "送信結果ファイルを確認してください。"
    'データ作成
    'add-str 2023/07/20 請求不要な国保連キーナンバーが存在する場合はメッセージを表示し続行する
    Friend Const MSG_SOUSHIN5 As String = "次回更新版が99版を超えるデータが存在します。" & vbCrLf &
                                        "対象データを除いたデータの追加を行います。"
    'add-end 2023/07/20
    '「データ作成を行います。よろしいですか？」
    Friend Const MSG_SAKUSEI1 As String = "データ作成を行います。よろしいですか？"
    ''' <summary>
    ''' Warns that some data was edited but not registered again before creation.
    ''' </summary>
    Friend Const MSG_SAKUSEI2 As String = "データ修正後に、再登録を行っていないデータが存在します。"
    'ログアウト
    '「ログアウトを行います。よろしいですか？」
    Friend Const MSG_LOGOUT As String = "ログアウトを行います。よろしいですか？"
    '画面を終了
    '「画面を終了します。よろしいですか？」
    Friend Const MSG_SYURYO As String = "画面を終了します。よろしいですか？"
    'メニュー画面へ
    '「メニュー画面に戻ります。よろしいですか？」
    Friend Const MSG_MENU As String = "メニュー画面に戻ります。よろしいですか？"

    '■DB保存復元
    'DB保存完了
    Friend Const MSG_DBHOZON As String = "DBを保存しました。"
    'DB復元完了
    Friend Const MSG_DBHUKUGEN As String = "DBを復元しました。"
    'パスワード不一致
    Friend Const MSG_PASSWD As String = "パスワードが違います。" & vbCrLf & _
                                        "正しいパスワードを入力してください。"

    'キャンセルMessage
    Friend Const MSG_CANCEL As String = "キャンセルされました。"
    '処理完了Message
    Friend Const MSG_KANRYOU As String = "処理が完了しました。"

#Region "児童離籍時までに使用するDB更新処理にて使用"
    Friend Const MSG_TAISHOYMD As String = "退所日を設定しました。"
#End Region
    ''' <summary>
    ''' General invalid-data notice, two lines joined by vbCrLf.
    ''' </summary>
    Friend Const MSG_DATA As String = "データが不正です。" & vbCrLf & _
                                        "確認してください。"
    ' 時刻エラーメッセージ
    Friend Const MSG_ZIKAN As String = "正しい時刻を入力してください。"

    '月別入力　利用開始時刻エラー
    Friend Const MSG_RIYOUKAISHI1 As String = "利用開始時間は"   '～11：00の間で入力してください。
    ''' <summary>
    ''' MSG_RIYOUKAISHI1 and MSG_RIYOUKAISHI2 bracket an allowed start-time range, and
    ''' MSG_RIYOUKAISHI5 with MSG_RIYOUKAISHI2 brackets an end-time range; MSG_RIYOUKAISHI3 and
    ''' MSG_RIYOUKAISHI4 cover a start that is not before the end.
    ''' </summary>
    Friend Const MSG_RIYOUKAISHI2 As String = "の間で入力してください。"   '～11：00の間で入力してください。
    Friend Const MSG_RIYOUKAISHI3 As String = "利用開始時間は利用終了時間より前の時間を入力してください。"
    Friend Const MSG_RIYOUKAISHI4 As String = "利用終了時間は利用開始時間より後の時間を入力してください。"
    Friend Const MSG_RIYOUKAISHI5 As String = "利用終了時間は"   '22：00～の間で入力してください。
    Friend Const MSG_NOTDATA As String = "データが存在しません。" & vbCrLf & _
                                        "検索条件を再設定してください。"

    '■画面遷移警告文
    Friend Const MSG_SHISETSUINF As String = "施設情報を１件以上登録してください。"
    '請求データ内容確認(施設・児童用)
    Friend Const MSG_CHKBOXINF1 As String = "削除を行うレコードのチェックボックスにチェックを" & vbCrLf &
                                        "入れてください。"
    '"過去版、または締日後の最新版のデータの為、削除を行えません。"
    Friend Const MSG_CHKBOXINF2 As String = "過去版、または締日後の最新版のデータの為、削除を行えません。"

    ''' <summary>
    ''' Re-application and cancellation exclude each other; this text is shown when both checks are
    ''' set.
    ''' </summary>
    Friend Const MSG_REKGCHK1 As String = "再申請と取消の両方にチェックが入っています。" & vbCrLf &
                                          "確認してください。"
    ''' <summary>
    ''' Checks cannot be set before the first data send.
    ''' </summary>
    Friend Const MSG_REKGCHK2 As String = "初回データ送信前はチェックを付けることができません。" & vbCrLf &
                                           "確認してください。"
    Friend Const MSG_REKGCHK3 As String = "このデータはチェックボックスの値を変更することができません。" & vbCrLf &
                                           "確認してください。"
    Friend Const MSG_REKGCHK4 As String = "チェックボックスの値が変更されたデータが存在しません。" & vbCrLf &
                                           "確認してください。"
    Friend Const MSG_REKGCHK5 As String = "データが表示されていません。" & vbCrLf &
                                           "確認してください。"
    ''' <summary>
    ''' After a re-application, the version-0 re-application record has to be opened and registered
    ''' again.
    ''' </summary>
    Friend Const MSG_REKGCHK6 As String = "再申請を行った場合は、０版の再申請データを開いて再登録を行ってください。"
    '"０版のデータが存在するため、チェックボックスの値を変更できません。"
    Friend Const MSG_REKGCHK7 As String = "０版のデータが存在するため、チェックボックスの値を変更できません。" & vbCrLf &
                                          "確認してください。"
    ''' <summary>
    ''' Switching between cancellation and re-application takes two steps: clear the current check
    ''' and register, then set the other; MSG_REKGCHK9 states the reverse direction.
    ''' </summary>
    Friend Const MSG_REKGCHK8 As String = "取消を再申請に変更する場合は、取消チェックを外してから" & vbCrLf &
                                          "一度登録を行い、その後、再申請を行ってください。"
    Friend Const MSG_REKGCHK9 As String = "再申請を取消に変更する場合は、再申請チェックを外してから" & vbCrLf &
                                           "一度登録を行い、その後、取消を行ってください。"

    ''' <summary>
    ''' Deletion refusals for correction history, each naming one reason, such as a later
    ''' post-cancellation record or a past-version record.
    ''' </summary>
    Friend Const MSG_KAGOCHK1 As String = "取消後データが存在する為、削除を行えません。"
    Friend Const MSG_KAGOCHK2 As String = "過去版の取消データの為、削除を行えません。"
    Friend Const MSG_KAGOCHK3 As String = "過誤修正後のデータが存在するため削除を行えません。"
    Friend Const MSG_KAGOCHK4 As String = "取消チェックが付いているデータは修正を行えません。"
    Friend Const MSG_KAGOCHK5 As String = "最大版のデータで無い為、削除を行えません。"
    ''' <summary>
    ''' The last record in the current version cannot be deleted.
    ''' </summary>
    Friend Const MSG_KAGOCHK6 As String = "現在の版において最後の一件のデータの為、削除を行えません。"
    '"０版以上のデータが存在するため、登録を行えません。"
    Friend Const MSG_KAGOCHK7 As String = "０版以上のデータが存在するため、登録を行えません。"
    '"再申請修正後データが存在する為、削除を行えません。"
    Friend Const MSG_ERRCHK1 As String = "再申請修正後データが存在する為、削除を行えません。"
    Friend Const MSG_ERRCHK2 As String = "過去版の再申請データの為、削除を行えません。"
    ''' <summary>
    ''' Shown when the closing date could not be read.
    ''' </summary>
    Friend Const MSG_SHIMEBICHK1 As String = "締日が正しく取得できませんでした。" & vbCrLf &
                                             "確認してください。"
    '対象期間の施設情報が存在しない場合の警告メッセージ
    Friend Const MSG_SHISETSU1 As String = "対象期間の施設情報が存在しません。" & vbCrLf &
                                             "確認してください。"
    Friend Const MSG_JIDOU1 As String = "対象期間の児童情報が存在しません。" & vbCrLf &
                                    "確認してください。"

    '児童が選択されていない場合の他画面移動の警告メッセージ
    Friend Const MSG_JIDOU2 As String = "児童が選択されていません。" & vbCrLf &
                                             "確認してください。"

    ''' <summary>
    ''' Creation needs an opening-day calendar for the target month; this asks the user to register
    ''' one.
    ''' </summary>
    Friend Const MSG_CLND As String = "対象年月の開所日カレンダーが存在しません。" & vbCrLf &
                                      "登録してください。"

    ''' <summary>
    ''' Joined after a field name, as fieldName &amp; MSG_KINGAKUCHK1, stating the allowed amount
    ''' range.
    ''' </summary>
    Friend Const MSG_KINGAKUCHK1 As String = "の入力可能金額は-99,999,999円～999,999,999円です。"
    Friend Const MSG_KINGAKUCHK2 As String = "「d.延長保育事業費総額」がマイナス金額になっています。" & vbCrLf & _
                                             "確認してください。"
    ''' <summary>
    ''' Quantities allow one decimal place.
    ''' </summary>
    Friend Const MSG_SURYOCHK1 As String = "数量は小数第１位まで入力可能です。"

    '■請求データ作成時の確認用メッセージ
    Friend Const MSG_SHIMECHK1 As String = "締日後のため、０版でデータ登録を行います。"
    ''' <summary>
    ''' Each of these states why registration falls back to version 0: after the closing date, after
    ''' a correction, or on first registration.
    ''' </summary>
    Friend Const MSG_SHIMECHK2 As String = "過誤修正後データのため、０版でデータ登録を行います。"
    Friend Const MSG_SHIMECHK3 As String = "初回登録のため、０版でデータ登録を行います。"

    '請求データ一括登録時の確認用メッセージ
    '適用期間内の児童が存在しません。
    Friend Const MSG_IKKATSUTOUROKU1 As String = "適用期間内の児童が存在しません。"
    '適用期間内の施設が存在しません。
    Friend Const MSG_iKKATSUTOUROKU2 As String = "適用期間内の施設が存在しません。"
    '"指定版のデータは既に存在します。作成したい場合は、指定した版のデータを削除してから実行してください。"
    Friend Const MSG_iKKATSUTOUROKU3 As String = "指定版のデータは既に存在します。作成したい場合は、指定した版のデータを削除してから実行してください。" & vbCrLf &
                                                 "　※取消データは、存在していても実行可能です。"

    '"現在の最大版が"MAX（版数）"のため、指定した版数のデータは作成できません。"
    Friend Const MSG_iKKATSUTOUROKU4 As String = "現在の最大版が""MAX（版数）""のため、指定した版数のデータは作成できません。"
    '"確定していないデータが存在するため、追加のデータを作成できません。"
    Friend Const MSG_iKKATSUTOUROKU5 As String = "確定していないデータが存在するため、追加のデータを作成できません。"
    '"請求データが既に存在するため、データを作成できません。"
    Friend Const MSG_iKKATSUTOUROKU6 As String = "請求データが既に存在するため、データを作成できません。"
    '"当初版が存在しません。追加版を作成してもよろしいですか？"
    Friend Const MSG_iKKATSUTOUROKU7 As String = "当初版が存在しません。追加版を作成してもよろしいですか？"

    ''' <summary>
    ''' Staff counterpart of the child and facility messages for bulk registration.
    ''' </summary>
    Friend Const MSG_IKKATSUTOUROKU8 As String = "適用期間内の職員が存在しません。"

    ''' <summary>
    ''' Completion note for bulk registration, telling users to register usage records and then open
    ''' and re-register the facility detail.
    ''' </summary>
    Friend Const MSG_iKKATSUKANRYOU As String = "利用実績（降所一覧）を登録後に施設明細を開いて登録し直してください。"

    '請求種別の入力チェック
    Friend Const MSG_SEIYUSBT1 As String = "請求種別を選択してください。"

    ''' <summary>
    ''' Shown when the confirmed check is changed on a record that is not the highest version.
    ''' </summary>
    Friend Const MSG_KAKUTEI1 As String = "最大版の請求データでないため、チェックボックスの値を" & vbCrLf &
                                          "変更することができません。"
    Friend Const MSG_KAKUTEI2 As String = "未確定データに変更する場合、再申請、または取消チェックを先に外してください。"
    ''' <summary>
    ''' Same text as MSG_iKKATSUTOUROKU5 and MSG_iKKATSUTOUROKU6.
    ''' </summary>
    Friend Const MSG_KAKUTEI3 As String = "確定していないデータが存在するため、追加のデータを作成できません。"
    Friend Const MSG_KAKUTEI4 As String = "請求データが既に存在するため、データを作成できません。"

    '児童離籍時に表示するメッセージ
    Friend Const MSG_ENCHO1 As String = "児童に設定された延長利用時間が、施設の延長利用時間の上限を超過しています。"

    '管理者ユーザを削除出来ない旨の警告
    Friend Const MSG_NOTDELETEADMIN As String = "管理者ユーザは削除できません。"

    '対象年月が変更された時の表示更新警告
    Friend Const MSG_TAISHOWARN1 As String = "対象年月が編集されています。"
    ''' <summary>
    ''' The text begins with ボタンを, so a button caption is expected in front of it, after
    ''' MSG_TAISHOWARN1, MSG_TAISHOWARN3 or MSG_TAISHOWARN4.
    ''' </summary>
    Friend Const MSG_TAISHOWARN2 As String = "ボタンを押下してデータを再表示してください。"

    '検索条件が変更された時の表示警告
    Friend Const MSG_TAISHOWARN3 As String = "検索条件が編集されています。"
    Friend Const MSG_TAISHOWARN4 As String = "年度が編集されています。"

    '年度に係る処理
    Friend Const MSG_NENDOWARN As String = "年度は2000年度以降を指定してください。"
    Friend Const MSG_NENDO2014WARN As String = "年度は2014年度以降を指定してください。"

    'add 2020/01/05 年度は2020年度以降を指定してください。
    Friend Const MSG_NENDO2020WARN As String = "年度は2020年度以降を指定してください。"

    'add-str 2023/06/02 年度は2024年度以降を指定してください。
    Friend Const MSG_NENDO2024WARN As String = "年度は2024年度以降を指定してください。"
    'add-end 2023/06/02

    '補正コード削除警告
    Friend Const MSG_HOSEICD As String = "表示中の補正コードを削除します。よろしいですか？"


    '2017/08/18追加 過去版のデータを更新しようとしていないか警告
    Friend Const MSG_OLDDATA As String = "現在更新されたデータは過去版です。" & vbCrLf &
                                         "現在の版より新しい版全てのデータの再更新を行ってください。"

    '未送信データが存在する場合の帳票発行時の警告メッセージ
    Friend Const MSG_NOT_SEND_DATA As String = "未送信データが存在します。" & vbCrLf &
                                               "未送信データは帳票に含まれません。"

    '未送信データが存在する場合のCSV出力時の警告メッセージ
    Friend Const MSG_NOT_SEND_DATA_CSV As String = "未送信データが存在します。" & vbCrLf &
                                               "未送信データはCSVに含まれません。"

#Region "現施設勤続年数の警告メッセージ"
    ''' <summary>
    ''' Messages about the base date of the current-facility years calculation: no countable period,
    ''' a date before the work start, or a date after the end of the working or applicable period.
    ''' </summary>
    Friend Const MSG_GEN_CALC_NODATA As String = "現施設勤続年数の算定対象となる期間がありません。"
    Friend Const MSG_GEN_CALC_HANIGAI As String = "年数計算の基準日は、勤務開始日以降の日付を" & vbCrLf & "入力してください。"
    Friend Const MSG_GEN_CALC_OVERKINMU As String = "年数計算の基準日は、画面の勤務期間（終了）以前の日付を" & vbCrLf & "入力してください。"
    Friend Const MSG_GEN_CALC_OVERTEKIYOU As String = "年数計算の基準日は、画面の適用期間（終了）以前の日付を" & vbCrLf & "入力してください。"
#End Region


    '1号認定定員未入力
    Friend Const MSG_1GOU_TEIIN_MINYURYOKU As String = "施設・事業所情報の利用定員※を入力してください。" & vbCrLf & "※１号認定こどもの３歳～５歳の内訳"


#Region "動的に設定する変数"
    '動的なプロシージャ名
    Friend strPrcName As String
#End Region

#Region "列挙体"
    ''' <summary>チェック結果</summary>
    Friend Enum egOKNGFLG
        ''' <summary>
        ''' OK is 0 and NG is 1, so an Integer result of 0 compares equal to OK.
        ''' </summary>
        OK = 0
        NG = 1
    End Enum

    ''' <summary>戻るボタン押下フラグ（intBackBtnFlg）</summary>
    Friend Enum egBACKBTNFLG
        No = 0
        Yes = 1
    End Enum

    ''' <summary>デバッグログの出力タイプ（LogClass.DebugLogType）</summary>
    Friend Enum DebugLogClassType
        ''' <summary>
        ''' The only member starts at 1, so a variable of this type left at its default 0 matches no
        ''' named member.
        ''' </summary>
        LoginLog = 1
    End Enum

    '単価取得等の正常終了
    Friend Const C_OK As Integer = 0
#End Region

#Region "年号定義"
#End Region

#Region "DB保存"
    ''' <summary>
    ''' Title, body and completion texts of the backup progress; MSG_DBBKUP1 is the confirmation
    ''' asked before starting.
    ''' </summary>
    Friend Const MSG_DBBKUP = "DB保存処理中"
    Friend Const MSG_DBBKUP0 = "DB保存処理中です。しばらくお待ちください。"
    Friend Const MSG_DBBKUP1 = "データベースの保存処理を開始します。よろしいですか？"
    Friend Const MSG_DBBKUP2 = "データベースの保存処理が完了しました。"
    Friend Const MSG_DBBKUP3 = "DB保存処理完了"
#End Region

#Region "DB復元"
    Friend Const MSG_DBREST = "DB復元処理中"
    Friend Const MSG_DBREST0 = "DB復元処理中です。しばらくお待ちください。"
    ''' <summary>
    ''' Doubled vbCrLf leaves blank lines before each ＜注意＞ block; the notes warn that current data
    ''' is lost and suggest copying the file to the desktop when restore fails.
    ''' </summary>
    Friend Const MSG_DBREST1 = "データベースの復元処理を開始します。よろしいですか？" & vbCrLf & vbCrLf & "＜注意＞" & vbCrLf & "復元すると現在のデータは失われます。事前にDB保存してください。" & vbCrLf & vbCrLf & "＜注意＞" & vbCrLf & "復元に失敗する場合、復元するファイルをデスクトップに保存し、実行してください。"
    Friend Const MSG_DBREST2 = "データベースの復元処理が完了しました。"
    Friend Const MSG_DBREST3 = "DB復元処理完了"
    ''' <summary>
    ''' Shown when the chosen file is not a backup file.
    ''' </summary>
    Friend Const MSG_FILEEXISTS = "このファイルはDB保存ファイルではありません。DB保存ファイルを指定して実行して下さい。"
#End Region

#Region "DB切取り"
    ' 2019/07/03追加
    Friend Const MSG_DELACTIVITY = "接続情報データ削除に失敗しました。"
#End Region


#Region "バージョン表記"
    ''' <summary>
    ''' MSG_VER1 and MSG_VER2 are labels placed before a version string; MSG_VER3 to MSG_VER5 are
    ''' shown when reading a version fails.
    ''' </summary>
    Friend Const MSG_VER1 As String = "ソフトバージョン："
    Friend Const MSG_VER2 As String = "マスタバージョン："
    Friend Const MSG_VER3 As String = "ソフトバージョンが正しく取得できませんでした。"
    Friend Const MSG_VER4 As String = "マスタバージョンが正しく取得できませんでした。"
    Friend Const MSG_VER5 As String = "バージョン情報が正しく取得できませんでした。"
#End Region
#End Region

    '***************************************************
    ' インプリメントセクションのグローバル変数
    '***************************************************
#Region "インプリメントセクションのグローバル変数"
    Private _DefaultCalendarName As String
    Friend Const CALENDAR_NAME_WAREKI As String = "和暦"

    '■DB接続設定
    Public ncnConn_Koushin As NpgsqlConnection

    '加算計算ツール用の定数
    '所定労働日数
    Private Const WORK_TIMES As String = "6.00"
    '所定労働時間
    Private Const WORK_DAYS As String = "5.00"
    '届出事業所：補正後
    Private Const TOKKIJIKO_ID As String = "028432"
    '新しい計算方式の適用開始日
    Private Const NEW_CALC_START_DATE As String = "2016-04-01"

    ''' <summary>
    ''' Same date as NEW_CALC_START_DATE in compact form with no hyphens; change both together so
    ''' comparisons in either format agree.
    ''' </summary>
    Private Const NEW_CALC_START_DATE_S As String = "20160401"

    '特記事項の時間分類区分 true/false
    Private Const TOKKI_BUNRUI_TRUE As String = "1"
    ''' <summary>
    ''' Three-state text flag: "1" true, "" false, "-1" for no value, so checks must not treat "-1"
    ''' as false.
    ''' </summary>
    Private Const TOKKI_BUNRUI_FALSE As String = ""
    Private Const TOKKI_BUNRUI_NOTHING As String = "-1"

#End Region

#Region "APIの宣言"

    ''' <summary>
    ''' 情報を取得する関数
    ''' </summary>
    ''' <param name="lpSectionName"></param>
    ''' <param name="lpKeyName"></param>
    ''' <param name="lpDefault"></param>
    ''' <param name="lpReturnedString"></param>
    ''' <param name="nSize"></param>
    ''' <param name="lpFileName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function GetPrivateProfileString _
                        (ByVal lpSectionName As String, _
                        ByVal lpKeyName As String, _
                        ByVal lpDefault As String, _
                        ByVal lpReturnedString As System.Text.StringBuilder, _
                        ByVal nSize As UInt32, _
                        ByVal lpFileName As String) _
                        As UInt32
        ' Passes straight through to the Win32 call, which copies the value, or lpDefault when the
        ' key is missing, into lpReturnedString and returns the number of characters copied, not
        ' counting the terminating null; nSize should not exceed the StringBuilder's capacity, and
        ' a longer value is cut to nSize - 1 characters.
        Return Win32Api.Kernel32.GetPrivateProfileString(lpSectionName, lpKeyName, lpDefault, lpReturnedString, nSize, lpFileName)
    End Function

#End Region

    '************************************************************
    ' モジュールのプロシージャ
    '************************************************************
#Region "モジュールのプロシージャ"
    ''' <summary>文字列の左から指定文字数を返す</summary>
    Friend Function Left(ByVal str As String, ByVal length As Integer) As String
        ' Strings.Left returns "" for a length of 0 or a Nothing string, returns the whole string
        ' when the length exceeds it, and throws on a negative length. Inside a Form or Control,
        ' the inherited Left property wins over this module function, so call Module1.Left there.
        Return Strings.Left(str, length)
    End Function

    ''' <summary>文字列の右から指定文字数を返す</summary>
    Friend Function Right(ByVal str As String, ByVal length As Integer) As String
        ' Same rules as Left, counted from the end; within a Form or Control the inherited Right
        ' property takes precedence, so qualify the call with Module1.
        Return Strings.Right(str, length)
    End Function

    ''' <summary>文字列の指定位置（1から）から指定文字数を返す</summary>
    Friend Function Mid(ByVal str As String, ByVal start As Integer, Optional ByVal length As Integer = Integer.MaxValue) As String
        ' Integer.MaxValue acts as the "no length" marker and selects the two-argument
        ' Strings.Mid, which returns the rest of the string: Mid("ABCDE", 4) gives "DE", and
        ' Mid("ABCDE", 2, 3) gives "BCD". A start of 0 or less throws, and a start past the end
        ' gives "".
        Return If(length = Integer.MaxValue, Strings.Mid(str, start), Strings.Mid(str, start, length))
    End Function

    ''' <summary>Shift_JISのバイト数で文字列の先頭から切り出す</summary>
    Friend Function LeftB(ByVal stTarget As String, ByVal iByteSize As Integer) As String
        ' Byte-counted left cut; all the rules of MidB apply with a start of 1.
        Return MidB(stTarget, 1, iByteSize)
    End Function

    ''' <summary>Shift_JISのバイト数で文字列を切り出す（iStartは1から）</summary>
    Friend Function MidB(ByVal stTarget As String, ByVal iStart As Integer, ByVal iByteSize As Integer) As String
        ' On .NET Core and later, GetEncoding("Shift_JIS") throws unless a code-pages encoding
        ' provider has been registered.
        Dim oSjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        ' Shift_JIS uses two bytes for full-width characters and one for ASCII and half-width
        ' katakana, so byte positions differ from character positions.
        Dim arBytes() As Byte = oSjisEnc.GetBytes(stTarget)
        ' GetString does not clamp its range: a start below 1, or iStart - 1 + iByteSize beyond
        ' the byte count, throws. For example, "あいう" is 6 bytes, and LeftB("あいう", 4) decodes bytes
        ' 0 to 3, giving "あい".
        Dim strWORK As String = oSjisEnc.GetString(arBytes, iStart - 1, iByteSize)
        '末尾が全角で切れた場合
        If Strings.Right(strWORK, 1) = "・" Then
            ' Drops exactly one trailing character when the decoded text ends in '・', whether that
            ' came from a two-byte character split by the cut or was in the input itself.
            strWORK = strWORK.Substring(0, strWORK.Length - 1)
        End If
        ' The result can be shorter than iByteSize bytes after that trim.
        Return strWORK
    End Function

    ''' <summary>指定の桁で切り捨てる（iDigits：小数点以下の桁数、-1で十の位）</summary>
    Friend Function ToRoundDown(ByVal dValue As Double, ByVal iDigits As Integer) As Double
        ' The coefficient is 10 to the power iDigits, so iDigits 2 gives 100 and -1 gives 0.1;
        ' CDec makes 0.1 exact in Decimal.
        Dim dCoef As Decimal = CDec(Math.Pow(10, iDigits))
        ' Decimal.Truncate cuts toward zero, so negatives move up. For example, 123.456 with
        ' iDigits 2 becomes 12345.6, then 12345, then 123.45; 157 with iDigits -1 becomes 15.7,
        ' then 15, then 150; and -1.25 with iDigits 1 becomes -1.2. CDec keeps at most 15
        ' significant digits of the Double, and NaN or values past the Decimal range throw
        ' OverflowException.
        Return CDbl(Decimal.Truncate(CDec(dValue) * dCoef) / dCoef)
    End Function

    ''' <summary>日付コントロールの日付を和暦でToolTipに表示する</summary>
    Friend Sub SetTooltip(ByVal sender As Object, ByVal toolTip As ToolTip)
        ' A CultureInfo made with New is writable, which is what allows its calendar to be swapped
        ' for JapaneseCalendar; with it, gg gives the era name and y the year within the era
        ' without padding.
        Dim ci As New System.Globalization.CultureInfo("ja-JP")
        ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
        ' Any sender that is not a DateTimePicker is taken as a fiscal-year text box: its Text is
        ' read late-bound and must convert with CInt to a valid year, or an exception is thrown.
        ' The tooltip uses April 1 of that year, so the era year shown is the one in force when
        ' the fiscal year starts.
        If TypeOf sender Is DateTimePicker Then
            ' JapaneseCalendar covers dates only from the Meiji era on, so formatting an earlier
            ' picker value throws.
            toolTip.SetToolTip(sender, CType(sender, DateTimePicker).Value.ToString("ggy年M月d日", ci))
        Else
            '年度（西暦）の入力欄は和暦の年度
            toolTip.SetToolTip(sender, New Date(CInt(sender.Text), 4, 1).ToString("ggy年度", ci))
        End If
    End Sub

#End Region

End Module
