' Prints master-table names and a day-of-month week range for codes passed on the command line.
' Main stores the company code in a shared field, then calls four lookup functions. Each lookup
' sets inputs on a shared master object, runs its check method and reads back a name, or a fixed
' message on a miss. subWeek_Get turns a date into a start and end day as yyyymmdd integers. The
' module also declares settings, colors, data tables and fixed-size arrays as public fields, which
' any code in the project can read and change.
Imports System.Data.OracleClient

Module ModMT2107_Main

#Region "【定義】"
    ''' <summary>
    ''' Groups four integer codes with four decimal amounts as one record; gItemData below is the
    ''' single shared instance.
    ''' </summary>
    Public Structure UriData
        Public intTENPO As Integer
        Public intDbnri As Integer
        Public intbunri As Integer
        Public intBumon As Integer
        Public decKosu As Decimal
        Public decUrkei As Decimal
        Public decNebiki As Decimal
        Public decKyaku As Decimal
    End Structure

    ''' <summary>
    ''' Pairs a From string with a To string so that both ends of a range travel together.
    ''' </summary>
    Public Structure FromToData
        Public strFrom As String
        Public strTo As String
    End Structure

    ''' <summary>
    ''' These identification strings are public module fields with initial values, so any code in
    ''' the project can read or replace them.
    ''' </summary>
    Public gstrName As String = "NNS_MATE"                             '# 2005.11.11 累積移行
    Public gstrVER As String = "Ver 2.10"                               '# 2005.11.11 累積移行
    Public gstrPGMID As String = "MT2107"                               '# 2005.11.11 累積移行

    ''' <summary>
    ''' Every name lookup below copies this company code into its master object, so it must be set
    ''' before the first lookup; Main does this from its first argument.
    ''' </summary>
    Public gintIni会社 As Integer                                   ' 特約店会社コード
    Public gintIni店舗 As Integer                                   ' 特約店店部コード
    Public gstrIni名称 As String                                    ' 会社名
    Public gintIni端末 As Integer                                   ' 端末番号
    Public gstrIni端末名称 As String                                ' 端末番号名称
    Public glngIni担当者 As Long                                    ' 社員番号
    Public gintInt複数起動 As Integer                               ' 複数起動時起動判定用
    Public gstrIniオラクル As String                                ' オラクルＩＤ
    Public gstrIniCSV_READ_PATH As String                           ' CSV取込機能格納先
    Public gstrIniCSV_READ_PATHLast As String                       ' CSV取込機能格納先（最後の検索パス）

    Public gintIniCSV_READ_Last As Integer                          ' CSV取込機能格納先  (0:指定ファイルから取込み) (1:前回ファイルから取込み) (2:指定ファイルは常にこのファイル)
    Public gstrIniCSV_WRITE_PATH As String                          ' CSV出力機能格納先
    Public gstrIniCSV_WRITE_PATHLast As String                      ' CSV出力機能格納先（最後の検索パス）

    Public gintIniCSV_WRITE_Last As Integer                         ' CSV出力機能格納先  (0:指定ファイルから取込み) (1:前回ファイルから取込み) (2:指定ファイルは常にこのファイル)
    Public gstrIniEXCEL_PATH As String                              ' EXCEL参照先
    Public gstrIniPDF_PATH As String                                ' pdf参照先

    Public gstrIniLOG_PATH As String                                ' LOG格納場所
    Public gstrIniLOG As String                                     ' LOG処理
    Public gintIni端末Level As Integer                              ' 端末管理レベル
    Public gintIni担当Level As Integer                              ' 担当管理レベル
    Public gintIniメンテMode As Integer                             ' メンテモード
    Public gblnIni実行chk As Boolean                                ' 実行区分
    Public gintIniSuperPassWord As Integer                          ' スーパーパスワード
    Public gintIniPrintNo As Integer                                ' 印刷指定
    Public gintIni検索 As Integer                                   ' 検索指定

    Public gintIni処理店舗 As Integer                               ' 処理店舗
    Public gstrIniプリンター As String                              ' プリンター定義
    Public gintIni週開始曜日 As Integer                             ' 週開始曜日
    Public gintIniTotalPage As Integer                              ' 印刷ページ数
    Public gstrAPL_PATH As String                                   ' ＡＰＬ格納パス

    Public gintSTART_Date As Integer                                 '開始日付
    Public gintSTART_Time As Integer                                 '開始時刻
    Public gint期首 As Integer                                      ' 会社期首
    Public gint締日 As Integer                                      ' 会社締日

    Public gintPrintType As Integer                                      'プリントタイプ（帳票）
    Public gblnItemTenpo As Boolean                                      '倉庫・取返単価指定
    Public gblnAllTenpo As Boolean                                      '全店計表示

    '【新規変数】-----------------------------------------
    Public gItemData As UriData


    ''' <summary>
    ''' PrintDocument用
    ''' </summary>
    ''' <remarks></remarks>
    Public gHeaderTitle As String           'ヘッダーに表示する画面タイトル
    Public gintRbnFlag As Integer           '選択されている
    Public gstrPrinterNm As String          'プリンタ−名
    Public gHandle As IntPtr                'メインウインドウのハンドル

  
    '--------------------------------------------------
    'ラジオボタン選択フラグ
    Public gintRbnFlag1 As Integer
    Public gintRbnFlag2 As Integer
    Public gintRbnFlag3 As Integer
    Public gintRbnFlag4 As Integer

    Public mblnFromTo As Boolean

#End Region


    '【コネクション】-------------------------------------
    Public mcnnMate As New OracleConnection

    '【マスター】-----------------------------------------
    Public gobjCommDB As New clsCommDB.mclsCommDB

    '共通クラス----------------------------------------
    Public gobjTenpo As New clsTENPO.mclsTENPO
    Public gobjDbnri As New clsDBNRI.mclsDBNRI
    Public gobjBunri As New clsBUNRI.mclsBUNRI
    Public gobjBumon As New clsBUMON.mclsBUMON
    Public gobjRegmf As New clsREGMF.mclsREGMF
    Public gobjSystm As New clsSYSTM.mclsSYSTM
    Public gobjTanto As New clsTANTO.mclsTANTO
    Public gobjSiire As New clsSIIRE.mclsSIIRE
    Public gobjMaker As New clsMAKER.mclsMAKER
    Public gobjSyohn As New clsSYOHN.mclsSYOHN
    Public gobjKmf As New clsKMF.mclsKMF
    Public gobjClass As New clsCLASS.mclsCLASS
    Public gobjEigyo As New clsEIGYO.mclsEIGYO
    '日付管理クラス--------------------------------------
    Public gobj日付管理 As New cls共通.mCls日付管理

    'ユーザークラス--------------------------------------
    Public gobjPassWord As New cls共通.mFrmPassWord

    'フォームクラス--------------------------------------
    Public gFrmMs_Get As New frmMASTER_GET.mfrmMASTER_GET
    Public gFrm集計明細 As New Frm集計明細.mFrm集計明細                     '追加 2009.06.13
    Public gFrmプリント範囲 As New Frmプリント範囲.mFrmプリント範囲      '追加 2009.06.13
    Public gcntFP As New cntFkeyPanel.cntFkeyPanel                        '追加 2009.06.15

    '-------------------------------------------------------
    '#色変更時、下記で設定が可能
    '-------------------------------------------------------
    Public gcolF表示 As System.Drawing.Color = Color.FromArgb(40, 255, 40)
    Public gcolF即印字 As System.Drawing.Color = Color.FromArgb(255, 130, 0)
    Public gcolFＰＤＦ As System.Drawing.Color = Color.FromArgb(255, 0, 130)
    Public gcolFＣＳＶ As System.Drawing.Color = Color.FromArgb(0, 130, 255)
    Public gcolB表示 As System.Drawing.Color = Color.FromArgb(190, 255, 190)
    Public gcolB即印字 As System.Drawing.Color = Color.FromArgb(255, 255, 190)
    Public gcolBＰＤＦ As System.Drawing.Color = Color.FromArgb(255, 190, 255)
    Public gcolBＣＳＶ As System.Drawing.Color = Color.FromArgb(190, 255, 255)
    '-------------------------------------------------------

    'データセット
    Public gdtbMain As New DataTable
    Public gdtbKyaku As New DataTable
    Public gdtbTenpoTotal As New DataTable

    'マスターテーブル
    Public gdtbTenpo As New DataTable
    Public gdtbDbnri As New DataTable
    Public gdtbBunri As New DataTable
    Public gdtbBumon As New DataTable
    Public gdtbSiire As New DataTable
    Public gdtbMaker As New DataTable
    Public gdtbTanto As New DataTable
    Public gdtbSyohn As New DataTable
    Public gdtbKmf As New DataTable
    Public gdtbClass As New DataTable

    '------------------------
    '取得データ
    '------------------------

    '集計明細項目（帳票タイプ・基本項目）

    Public gPara基本明細(20) As Frm集計明細.mFrm集計明細.基本項目
    Public gpara明細明細(12) As Frm集計明細.mFrm集計明細.明細項目
    Public gpara取得明細(50) As Frm集計明細.mFrm集計明細.取得項目
    Public gparaソート明細(5) As Frm集計明細.mFrm集計明細.ソート項目

    '----------------------
    '印刷範囲項目
    Public gudtCommandData(5) As Frmプリント範囲.mFrmプリント範囲.Command項目
    Public gudt帳票ヘッダー項目Data(4) As 帳票ヘッダー項目
    Public gudtチェックボックス項目Data(2) As Frmプリント範囲.mFrmプリント範囲.チェックボックス項目
    Public gudtラジオボックス項目Data(2) As Frmプリント範囲.mFrmプリント範囲.チェックボックス項目
    Public gudt項目Data(20) As Frmプリント範囲.mFrmプリント範囲.項目

#Region "【定義】"
    ''' <summary>
    ''' The names are 30 separate fields rather than an array, so the count is fixed by the
    ''' declaration, and code must name each field to read or write it.
    ''' </summary>
    Public Structure 帳票ヘッダー項目
        Public mstrHeaderNm1 As String        '項目名の設定用
        Public mstrHeaderNm2 As String        '項目名の設定用
        Public mstrHeaderNm3 As String        '項目名の設定用
        Public mstrHeaderNm4 As String        '項目名の設定用
        Public mstrHeaderNm5 As String        '項目名の設定用
        Public mstrHeaderNm6 As String        '項目名の設定用
        Public mstrHeaderNm7 As String        '項目名の設定用
        Public mstrHeaderNm8 As String        '項目名の設定用
        Public mstrHeaderNm9 As String        '項目名の設定用
        Public mstrHeaderNm10 As String        '項目名の設定用
        Public mstrHeaderNm11 As String        '項目名の設定用
        Public mstrHeaderNm12 As String        '項目名の設定用
        Public mstrHeaderNm13 As String        '項目名の設定用
        Public mstrHeaderNm14 As String        '項目名の設定用
        Public mstrHeaderNm15 As String        '項目名の設定用
        Public mstrHeaderNm16 As String        '項目名の設定用
        Public mstrHeaderNm17 As String        '項目名の設定用
        Public mstrHeaderNm18 As String        '項目名の設定用
        Public mstrHeaderNm19 As String        '項目名の設定用
        Public mstrHeaderNm20 As String        '項目名の設定用
        Public mstrHeaderNm21 As String        '項目名の設定用
        Public mstrHeaderNm22 As String        '項目名の設定用
        Public mstrHeaderNm23 As String        '項目名の設定用
        Public mstrHeaderNm24 As String        '項目名の設定用
        Public mstrHeaderNm25 As String        '項目名の設定用
        Public mstrHeaderNm26 As String        '項目名の設定用
        Public mstrHeaderNm27 As String        '項目名の設定用
        Public mstrHeaderNm28 As String        '項目名の設定用
        Public mstrHeaderNm29 As String        '項目名の設定用
        Public mstrHeaderNm30 As String        '項目名の設定用
    End Structure

#End Region

    '日付管理クラス------------------------------------------------------------------  追加 2010.11
    Public g日付管理 As New cls共通.mCls日付管理

    '----------------------------------------------------------------------
    'プロシージャー明細
    '**********************************************************************
    '　機能　　：特約店名称取得
    '　返り値　：String　：特約店名称
    '　機能説明：特約店コードより名称を取得
    '　備考　　：
    '**********************************************************************
    Public Function gFnc店舗名称取得(ByVal intCd As Integer) As String
        Dim blnRtn As Boolean                   'メソッド用戻り値

        '*** 引数を初期化 ***
        gFnc店舗名称取得 = ""

        ' The shared gobjTenpo keeps these inputs after the call, and fncTENPO_Check reads them
        ' rather than arguments, so they must be set first.
        With gobjTenpo
            .mintKAISYA = gintIni会社
            .mintCD = intCd
            blnRtn = .fncTENPO_Check
            If blnRtn = True Then
                gFnc店舗名称取得 = .mstrTENPO_Name

            Else
                With gobjCommDB
                    ' The miss text comes from the message store rather than a literal, so a
                    ' caller cannot tell a real name from the not-found text by the return value
                    ' alone.
                    If .FncGET_MSG(87, 87) Then
                        gFnc店舗名称取得 = .mstrMsg_1
                    End If
                End With

            End If
        End With

    End Function

    '**********************************************************************
    '　機能　　：部門名称取得
    '　返り値　：String　：部門名称
    '　機能説明：部門コードより名称を取得
    '　備考　　：
    '**********************************************************************
    Public Function gFnc部門名称取得(ByVal intCd As Integer) As String
        Dim blnRtn As Boolean                   'メソッド用戻り値

        '*** 引数を初期化 ***
        gFnc部門名称取得 = ""

        With gobjBumon
            .mintKaisya = gintIni会社
            .mintCd = intCd
            blnRtn = .fncBumon_Check
            If blnRtn = True Then
                gFnc部門名称取得 = .mstrBumon_Name

            Else
                With gobjCommDB
                    If .FncGET_MSG(87, 87) Then
                        gFnc部門名称取得 = .mstrMsg_1
                    End If
                End With

            End If
        End With

    End Function


    '**********************************************************************
    '　機能　　：分類名称取得
    '　返り値　：String　：分類名称
    '　機能説明：分類コードより名称を取得
    '　備考　　：
    '**********************************************************************
    Public Function gFnc分類名称取得(ByVal intCd As Integer) As String
        Dim blnRtn As Boolean                   'メソッド用戻り値

        '*** 引数を初期化 ***
        gFnc分類名称取得 = ""

        With gobjBunri
            .mintKAISYA = gintIni会社
            .mintCD = intCd
            blnRtn = .fncBUNRI_Check
            If blnRtn = True Then
                gFnc分類名称取得 = .mstrBUNRI_Name

            Else
                With gobjCommDB
                    If .FncGET_MSG(87, 87) Then
                        gFnc分類名称取得 = .mstrMsg_1
                    End If
                End With

            End If
        End With

    End Function
    '**********************************************************************
    '　機能　　：大分類名称取得
    '　返り値　：String　：大分類名称
    '　機能説明：大分類コードより名称を取得
    '　備考　　：
    '**********************************************************************
    Public Function gFnc大分類名称取得(ByVal intCd As Integer) As String
        Dim blnRtn As Boolean                   'メソッド用戻り値

        '*** 引数を初期化 ***
        gFnc大分類名称取得 = ""

        With gobjDbnri
            .mintKAISYA = gintIni会社
            .mintCD = intCd
            blnRtn = .fncDBNRI_Check
            If blnRtn = True Then
                gFnc大分類名称取得 = .mstrDBNRI_Name

            Else
                With gobjCommDB
                    If .FncGET_MSG(87, 87) Then
                        gFnc大分類名称取得 = .mstrMsg_1
                    End If
                End With

            End If
        End With

    End Function

    '名前    : subWeek_Get
    '機能    : 週のスタート日とエンド日を求める
    '----------------------------------------------------------------------------------------
    '引数　　：dtmDate  _In_ Date    作業日付
    '　　　　：intWeek_S _Out_ Integer 週最初
    '　　　　：intWeek_E _Out_ Integer 週最後
    '----------------------------------------------------------------------------------------
    '戻り値　：
    '----------------------------------------------------------------------------------------
    '機能説明：引数の日付が何週目の範囲にあるか求める
    '　　　　：1〜7　…　第1週
    '　　　　：8〜14 …　第2週
    '　　　　：15〜21…　第3週
    '　　　　：22〜末…　第4週
    '----------------------------------------------------------------------------------------
    'その他  ：
    '========================================================================================
    Public Sub subWeek_Get( _
        ByVal dtmDate As Date, _
        ByRef intWeek_S As Integer, _
        ByRef intWeek_E As Integer _
    )
        ' Spans are fixed day ranges within the month and ignore the weekday. Both outputs are
        ' year*10000 + month*100 + day, e.g. day 10 of month 3 gives start yyyy0308 and end
        ' yyyy0314.
        Select Case dtmDate.Day
            Case 1 To 7
                intWeek_S = dtmDate.Year * 10000 + dtmDate.Month * 100 + 1
                intWeek_E = dtmDate.Year * 10000 + dtmDate.Month * 100 + 7
            Case 8 To 14
                intWeek_S = dtmDate.Year * 10000 + dtmDate.Month * 100 + 8
                intWeek_E = dtmDate.Year * 10000 + dtmDate.Month * 100 + 14
            Case 15 To 21
                intWeek_S = dtmDate.Year * 10000 + dtmDate.Month * 100 + 15
                intWeek_E = dtmDate.Year * 10000 + dtmDate.Month * 100 + 21
            ' Days 22 to 31 land here, so the last span runs from day 22 to the month's end and is
            ' 7 to 10 days long depending on the month.
            Case Else
                intWeek_S = dtmDate.Year * 10000 + dtmDate.Month * 100 + 22

                Dim intDays As Integer
                ' DaysInMonth accounts for leap years, e.g. day 25 of a 29-day February gives end
                ' yyyy0229, and of a 31-day month gives yyyymm31.
                intDays = Date.DaysInMonth(dtmDate.Year, dtmDate.Month)
                intWeek_E = dtmDate.Year * 10000 + dtmDate.Month * 100 + intDays
        End Select
    End Sub

    '**********************************************************************
    '　機能　　：起動
    '　機能説明：引数 会社 店舗 部門 分類 大分類 日付 の名称と週範囲を出力
    '**********************************************************************
    Public Sub Main(ByVal args() As String)
        Dim intWeek_S As Integer
        Dim intWeek_E As Integer

        ' The string argument is converted to Integer implicitly, so a non-numeric value throws
        ' InvalidCastException here, before any lookup runs.
        gintIni会社 = args(0)
        ' Each code argument is also converted implicitly to the Integer parameter. The lookups
        ' run in this order and share master objects, so each one prints before the next begins.
        Console.WriteLine(gFnc店舗名称取得(args(1)))
        Console.WriteLine(gFnc部門名称取得(args(2)))
        Console.WriteLine(gFnc分類名称取得(args(3)))
        Console.WriteLine(gFnc大分類名称取得(args(4)))
        ' CDate parses the text using the current culture's date format, so the same argument can
        ' give a different date, or fail, on a machine with other regional settings.
        subWeek_Get(CDate(args(5)), intWeek_S, intWeek_E)
        Console.WriteLine(intWeek_S & " " & intWeek_E)
    End Sub

End Module
