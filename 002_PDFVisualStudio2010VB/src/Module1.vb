' Declares the entry points of the native awPDF.dll as module functions; each empty body is never
' run, and every call goes straight to the DLL. ConnectServer returns a session number through its
' ByRef SessionID, and every server call after it takes that number first, so it must come first.
' The library-version calls and InitializeLibrary/DisposeLibrary take no session. No CharSet is
' given, so strings are marshaled as ANSI, and each Boolean is passed as a 4-byte Windows BOOL.
Imports System.Text
Imports System.Runtime.InteropServices
Module Module1
    '◆awPDF.dllの関数をImportするコードになります
    '各関数、変数の詳しい説明についてはリファレンスマニュアル(ProgramingReference.pdf)をご参照ください。

    'ライブラリ関数
    <DllImport("awPDF.dll")> Public Function awPDF_InitializeLibrary() As ULong 'ライブラリの初期化
    End Function
    ''' <summary>
    ''' SessionID is written by the DLL, so the caller's Integer holds the session only after this
    ''' returns.
    ''' </summary>
    <DllImport("awPDF.dll")> Public Function awPDF_ConnectServer(ByVal Host As StringBuilder, ByVal PortNo As Integer, ByRef SessionID As Integer) As Long 'サーバーへの接続(TCP/IP)
    End Function
    ''' <summary>
    ''' Leaving either password out passes Nothing, which reaches the DLL as a null pointer rather
    ''' than an empty string.
    ''' </summary>
    <DllImport("awPDF.dll")> Public Function awPDF_LoadConfigFile(ByVal SessionID As Integer, ByVal ConfigFileName As StringBuilder, Optional ByVal OwnerPassword As StringBuilder = Nothing, Optional ByVal UserPassword As StringBuilder = Nothing) As Long 'コンバートジョブの設定値の読み込み
    End Function
    <DllImport("awPDF.dll")> Public Function awPDF_ConvertToPDF(ByVal SessionID As Integer, ByVal FileName As StringBuilder, ByVal SaveFileName As StringBuilder, ByVal OverWrite As Boolean) As Long 'PDF生成の開始
    End Function
    ''' <summary>
    ''' Only the output name is passed here, so the input set comes from the earlier CombineAddFile
    ''' calls on this session.
    ''' </summary>
    <DllImport("awPDF.dll")> Public Function awPDF_CombineExecute(ByVal SessionID As Integer, ByVal SaveFileName As StringBuilder, ByVal OverWrite As Boolean) As Long 'PDF結合の開始
    End Function
    ''' <summary>
    ''' It takes one file name and no count, so a list of inputs is built by calling it once per
    ''' file on the same session.
    ''' </summary>
    <DllImport("awPDF.dll")> Public Function awPDF_CombineAddFile(ByVal SessionID As Integer, ByVal FileName As StringBuilder) As Long 'PDF結合ジョブの作成
    End Function
    <DllImport("awPDF.dll")> Public Function awPDF_CombineClearFiles(ByVal SessionID As Integer) As Long 'PDF結合の中止(ジョブの削除)
    End Function
    <DllImport("awPDF.dll")> Public Function awPDF_RotatePages(ByVal SessionID As Integer, ByVal FileName As StringBuilder, ByVal SaveFileName As StringBuilder, ByVal OverWrite As Boolean, ByVal PageRange As StringBuilder, ByVal RotateAngle As Integer, ByVal Password As StringBuilder, ByVal RemoveSecurity As Boolean) As Long 'PDFのページ回転
    End Function
    <DllImport("awPDF.dll")> Public Function awPDF_DeletePages(ByVal SessionID As Integer, ByVal FileName As StringBuilder, ByVal SaveFileName As StringBuilder, ByVal OverWrite As Boolean, ByVal PageRange As StringBuilder, ByVal Password As StringBuilder, ByVal RemoveSecurity As Boolean) As Long 'PDFのページを削除
    End Function
    <DllImport("awPDF.dll")> Public Function awPDF_RemoveSecurity(ByVal SessionID As Integer, ByVal FileName As StringBuilder, ByVal SaveFileName As StringBuilder, ByVal OverWrite As Boolean, ByVal Password As StringBuilder) As Long 'PDFのパスワードを解除
    End Function
    ''' <summary>
    ''' Status, ServerQueue, ErrorCode and ErrorMsg are all written through ByRef; ErrorCode is a
    ''' 64-bit Long, unlike the Integer status fields.
    ''' </summary>
    <DllImport("awPDF.dll")> Public Function awPDF_CheckStatus(ByVal SessionID As Integer, ByRef Status As Integer, ByRef ServerQueue As Integer, ByRef ErrorCode As Long, ByRef ErrorMsg As StringBuilder) As Long 'サーバーのステータスの取得
    End Function
    <DllImport("awPDF.dll")> Public Function awPDF_ConvertCancel(ByVal SessionID As Integer, ByRef Status As Integer) As Long 'PDFの生成処理を中断
    End Function
    <DllImport("awPDF.dll")> Public Function awPDF_GetServerSetting(ByVal SessionID As Integer, ByVal SaveFileName As StringBuilder) As Long 'サーバーの設定の取得
    End Function
    <DllImport("awPDF.dll")> Public Function awPDF_GetHost(ByVal SessionID As Integer, ByRef Host As StringBuilder) As Long 'サーバー名の取得
    End Function
    <DllImport("awPDF.dll")> Public Function awPDF_GetPortNo(ByVal SessionID As Integer, ByRef PortNo As Integer) As Long 'ポート番号の取得
    End Function
    <DllImport("awPDF.dll")> Public Function awPDF_GetMaxFileSize(ByVal SessionID As Integer, ByRef MaxFileSize As Integer) As Long 'サーバーに転送可能なファイルサイズの取得
    End Function
    <DllImport("awPDF.dll")> Public Function awPDF_GetServerVersion(ByVal SessionID As Integer, ByRef ServerVersion As StringBuilder) As Long 'ライセンスマネージャーのバージョンを取得
    End Function
    <DllImport("awPDF.dll")> Public Function awPDF_GetServerInterfaceVersion(ByVal SessionID As Integer, ByRef ServerInterfaceVersion As Integer) As Long 'サーバーのインターフェースバージョンの取得
    End Function
    <DllImport("awPDF.dll")> Public Function awPDF_GetServerDriverVersion(ByVal SessionID As Integer, ByRef ServerDriverVersion As StringBuilder) As Long 'サーバー内部のドライバーバージョンの取得
    End Function
    <DllImport("awPDF.dll")> Public Function awPDF_GetServerCADVersion(ByVal SessionID As Integer, ByRef ServerCADVersion As StringBuilder) As Long 'サーバー内部のCADエンジンのバージョン取得
    End Function
    <DllImport("awPDF.dll")> Public Function awPDF_GetServerCADDefaultColorMode(ByVal SessionID As Integer, ByRef ServerCADDefaultColorMode As Integer) As Long 'サーバーに設定されているデフォルトのカラーモードの取得
    End Function
    ''' <summary>
    ''' Like GetLibraryInterfaceVersion below, it takes no SessionID, so it can be called without a
    ''' server connection.
    ''' </summary>
    <DllImport("awPDF.dll")> Public Function awPDF_GetLibraryVersion(ByRef LibraryVersion As StringBuilder) As Long 'ライブラリバージョンの取得
    End Function
    <DllImport("awPDF.dll")> Public Function awPDF_GetLibraryInterfaceVersion(ByRef LibraryInterfaceVersion As Integer) As Long 'ライブラリのインターフェースバージョンの取得
    End Function
    ''' <summary>
    ''' After this, the SessionID from ConnectServer should not be passed to the other calls.
    ''' </summary>
    <DllImport("awPDF.dll")> Public Function awPDF_DisconnectServer(ByVal SessionID As Integer) As Long 'サーバーとの接続を切断
    End Function
    <DllImport("awPDF.dll")> Public Function awPDF_DisposeLibrary() As Long 'ライブラリの解放
    End Function
End Module
