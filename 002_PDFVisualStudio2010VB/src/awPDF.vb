''' <summary>
''' Declares the entry points of awPDF.dll for calling from .NET, as library-wide calls (initialize,
''' library versions, dispose) and calls that take a session number. ConnectServerW returns that
''' number through its ByRef SessionID, and the other session calls take it ByVal, as the form does
''' with SID. Functions declared Unicode marshal their strings as UTF-16, and ByRef String
''' parameters such as ErrorMsg and Host receive text from the library. Every function returns an
''' Integer code, which the form treats as success when it is 0 and otherwise shows as an error
''' code.
''' </summary>
Module awPDF

    '-- ライブラリーの初期化
    Declare Function awPDF_InitializeLibrary Lib "awPDF.dll" () As Integer
    '-- サーバー接続
    Declare Unicode Function awPDF_ConnectServerW Lib "awPDF.dll" (<MarshalAs(UnmanagedType.LPWStr)> ByVal Host As String, ByVal PortNo As Integer, ByRef SessionID As Integer) As Integer
    '-- 変換設定ファイル読み込み
    Declare Unicode Function awPDF_LoadConfigFileW Lib "awPDF.dll" (ByVal SessionID As Integer, <MarshalAs(UnmanagedType.LPWStr)> ByVal ConfigFileName As String, <MarshalAs(UnmanagedType.LPWStr)> Optional ByVal OwnerPassword As String = Nothing, <MarshalAs(UnmanagedType.LPWStr)> Optional ByVal UserPassword As String = Nothing) As Integer
    '-- 変換設定クリア
    Declare Unicode Function awPDF_ClearConfigFile Lib "awPDF.dll" (ByVal SessionID As Integer) As Integer
    '-- PDF変換（標準）
    Declare Unicode Function awPDF_ConvertToPDFW Lib "awPDF.dll" (ByVal SessionID As Integer, <MarshalAs(UnmanagedType.LPWStr)> ByVal FileName As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal SaveFileName As String, ByVal OverWrite As Boolean) As Integer
    '-- 結合実行
    Declare Unicode Function awPDF_CombineExecuteW Lib "awPDF.dll" (ByVal SessionID As Integer, <MarshalAs(UnmanagedType.LPWStr)> ByVal SaveFileName As String, ByVal OverWrite As Boolean) As Integer
    '-- 結合用ファイル追加
    Declare Unicode Function awPDF_CombineAddFileW Lib "awPDF.dll" (ByVal SessionID As Integer, <MarshalAs(UnmanagedType.LPWStr)> ByVal FileName As String) As Integer
    '-- 結合用ファイル削除
    Declare Function awPDF_CombineClearFiles Lib "awPDF.dll" (ByVal SessionID As Integer) As Integer
    '-- ページ回転
    Declare Unicode Function awPDF_RotatePagesW Lib "awPDF.dll" (ByVal SessionID As Integer, <MarshalAs(UnmanagedType.LPWStr)> ByVal FileName As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal SaveFileName As String, ByVal OverWrite As Boolean, <MarshalAs(UnmanagedType.LPWStr)> ByVal PageRange As String, ByVal RotateAngle As Integer, <MarshalAs(UnmanagedType.LPWStr)> ByVal Password As String, ByVal RemoveSecurity As Boolean) As Integer
    '-- ページ削除
    Declare Unicode Function awPDF_DeletePagesW Lib "awPDF.dll" (ByVal SessionID As Integer, <MarshalAs(UnmanagedType.LPWStr)> ByVal FileName As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal SaveFileName As String, ByVal OverWrite As Boolean, <MarshalAs(UnmanagedType.LPWStr)> ByVal PageRange As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal Password As String, ByVal RemoveSecurity As Boolean) As Integer
    '-- セキュリティ解除
    Declare Unicode Function awPDF_RemoveSecurityW Lib "awPDF.dll" (ByVal SessionID As Integer, <MarshalAs(UnmanagedType.LPWStr)> ByVal FileName As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal SaveFileName As String, ByVal OverWrite As Boolean, <MarshalAs(UnmanagedType.LPWStr)> ByVal Password As String) As Integer
    '-- ステータス取得
    Declare Unicode Function awPDF_CheckStatusW Lib "awPDF.dll" (ByVal SessionID As Integer, ByRef Status As Integer, ByRef ServerQueue As Integer, ByRef ErrorCode As Integer, ByRef ErrorMsg As String) As Integer
    '-- 変換キャンセル
    Declare Function awPDF_ConvertCancel Lib "awPDF.dll" (ByVal SessionID As Integer, ByRef Status As Integer) As Integer
    '-- サーバー設定保存
    Declare Unicode Function awPDF_GetServerSettingW Lib "awPDF.dll" (ByVal SessionID As Integer, <MarshalAs(UnmanagedType.LPWStr)> ByVal SaveFileName As String) As Integer
    '-- ホスト取得
    Declare Unicode Function awPDF_GetHostW Lib "awPDF.dll" (ByVal SessionID As Integer, ByRef Host As String) As Integer
    '-- ポート番号取得
    Declare Function awPDF_GetPortNo Lib "awPDF.dll" (ByVal SessionID As Integer, ByRef PortNo As Integer) As Integer
    '-- 最大ファイルサイズ取得
    Declare Function awPDF_GetMaxFileSize Lib "awPDF.dll" (ByVal SessionID As Integer, ByRef MaxFileSize As Integer) As Integer
    '-- サーバーバージョン取得
    Declare Unicode Function awPDF_GetServerVersionW Lib "awPDF.dll" (ByVal SessionID As Integer, ByRef ServerVersion As String) As Integer
    '-- サーバーインターフェースバージョン取得
    Declare Function awPDF_GetServerInterfaceVersion Lib "awPDF.dll" (ByVal SessionID As Integer, ByRef ServerInterfaceVersion As Integer) As Integer
    '-- サーバーのドライババージョン取得
    Declare Unicode Function awPDF_GetServerDriverVersionW Lib "awPDF.dll" (ByVal SessionID As Integer, ByRef ServerDriverVersion As String) As Integer
    '-- サーバーのCADバージョン取得
    Declare Unicode Function awPDF_GetServerCADVersionW Lib "awPDF.dll" (ByVal SessionID As Integer, ByRef ServerCADVersion As String) As Integer
    '-- CADのデフォルトカラーモード取得
    Declare Function awPDF_GetServerCADDefaultColorMode Lib "awPDF.dll" (ByVal SessionID As Integer, ByRef ServerCADDefaultColorMode As Integer) As Integer
    '-- ライブラリーバージョン取得
    Declare Unicode Function awPDF_GetLibraryVersionW Lib "awPDF.dll" (ByRef LibraryVersion As String) As Integer
    '-- ライブラリーインターフェースバージョン取得
    Declare Function awPDF_GetLibraryInterfaceVersion Lib "awPDF.dll" (ByRef LibraryInterfaceVersion As Integer) As Integer
    '-- サーバーとの接続を切断
    Declare Function awPDF_DisconnectServer Lib "awPDF.dll" (ByVal SessionID As Integer) As Integer
    '-- ライブラリーの解放
    Declare Function awPDF_DisposeLibrary Lib "awPDF.dll" () As Integer

End Module
