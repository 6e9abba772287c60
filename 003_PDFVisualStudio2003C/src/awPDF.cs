/*
 * Declares the native entry points of awPDF.dll and the numbers they exchange, so callers can
 * reach the library through P/Invoke. A caller initializes the library and then connects to get a
 * session id. It passes that id to each job, status and query call, then disconnects and disposes.
 * Each call reports success or failure only through its int return, while data comes back through
 * ref parameters. The status constants describe a job's progress as reported by CheckStatus and
 * ConvertCancel.
 */
using System.Runtime.InteropServices;

/// <summary>
/// Declarations of awPDF.dll for the C# parts (003 and 004 compile this one file). They are the
/// ANSI functions that part 001 declares; every one returns 0 (awConst.AWPDF_SUCCESS) on success
/// and an error code otherwise. A ref string is handed back by the library.
/// </summary>
internal static class awPDF
{
  /// <summary>
  /// The calls that take no session id (this, DisposeLibrary and the two library version queries)
  /// work before any connection exists.
  /// </summary>
  [DllImport("awPDF.dll")] public static extern int awPDF_InitializeLibrary();
  [DllImport("awPDF.dll")] public static extern int awPDF_DisposeLibrary();
  /// <summary>
  /// On success the library writes the new session id through the ref parameter; that id is the
  /// first argument of every session call below.
  /// </summary>
  [DllImport("awPDF.dll")] public static extern int awPDF_ConnectServer(string Host, int PortNo, ref int SessionID);
  [DllImport("awPDF.dll")] public static extern int awPDF_DisconnectServer(int SessionID);
  [DllImport("awPDF.dll")] public static extern int awPDF_LoadConfigFile(int SessionID, string ConfigFileName, string OwnerPassword, string UserPassword);
  [DllImport("awPDF.dll")] public static extern int awPDF_ClearConfigFile(int SessionID);
  /// <summary>
  /// With no marshalling attributes, each string goes out as an ANSI char pointer and each bool as
  /// a 4-byte Windows BOOL.
  /// </summary>
  [DllImport("awPDF.dll")] public static extern int awPDF_ConvertToPDF(int SessionID, string FileName, string SaveFileName, bool OverWrite);
  [DllImport("awPDF.dll")] public static extern int awPDF_CombineAddFile(int SessionID, string FileName);
  [DllImport("awPDF.dll")] public static extern int awPDF_CombineClearFiles(int SessionID);
  [DllImport("awPDF.dll")] public static extern int awPDF_CombineExecute(int SessionID, string SaveFileName, bool OverWrite);
  /// <summary>
  /// PageRange is free text parsed by the library, for example "2, 4-" or "1 3"; RotateAngle is a
  /// number of degrees.
  /// </summary>
  [DllImport("awPDF.dll")] public static extern int awPDF_RotatePages(int SessionID, string FileName, string SaveFileName, bool OverWrite, string PageRange, int RotateAngle, string Password, bool RemoveSecurity);
  [DllImport("awPDF.dll")] public static extern int awPDF_DeletePages(int SessionID, string FileName, string SaveFileName, bool OverWrite, string PageRange, string Password, bool RemoveSecurity);
  [DllImport("awPDF.dll")] public static extern int awPDF_RemoveSecurity(int SessionID, string FileName, string SaveFileName, bool OverWrite, string Password);
  /// <summary>
  /// One call fills four outputs at once. Status is one of the awConst job states, and ErrorCode
  /// with ErrorMsg describe a failed job.
  /// </summary>
  [DllImport("awPDF.dll")] public static extern int awPDF_CheckStatus(int SessionID, ref int Status, ref int ServerQueue, ref int ErrorCode, ref string ErrorMsg);
  [DllImport("awPDF.dll")] public static extern int awPDF_ConvertCancel(int SessionID, ref int Status);
  /// <summary>
  /// Writes the server's settings into the file named SaveFileName instead of returning them.
  /// </summary>
  [DllImport("awPDF.dll")] public static extern int awPDF_GetServerSetting(int SessionID, string SaveFileName);
  /// <summary>
  /// A ref string passes the address of a string pointer, so the library can replace it and the
  /// runtime turns the result into a managed string.
  /// </summary>
  [DllImport("awPDF.dll")] public static extern int awPDF_GetHost(int SessionID, ref string Host);
  [DllImport("awPDF.dll")] public static extern int awPDF_GetPortNo(int SessionID, ref int PortNo);
  [DllImport("awPDF.dll")] public static extern int awPDF_GetMaxFileSize(int SessionID, ref int MaxFileSize);
  [DllImport("awPDF.dll")] public static extern int awPDF_GetServerVersion(int SessionID, ref string ServerVersion);
  [DllImport("awPDF.dll")] public static extern int awPDF_GetServerInterfaceVersion(int SessionID, ref int ServerInterfaceVersion);
  [DllImport("awPDF.dll")] public static extern int awPDF_GetServerDriverVersion(int SessionID, ref string ServerDriverVersion);
  [DllImport("awPDF.dll")] public static extern int awPDF_GetServerCADVersion(int SessionID, ref string ServerCADVersion);
  [DllImport("awPDF.dll")] public static extern int awPDF_GetServerCADDefaultColorMode(int SessionID, ref int ServerCADDefaultColorMode);
  [DllImport("awPDF.dll")] public static extern int awPDF_GetLibraryVersion(ref string LibraryVersion);
  [DllImport("awPDF.dll")] public static extern int awPDF_GetLibraryInterfaceVersion(ref int LibraryInterfaceVersion);
}

/// <summary>
/// The success value and the job states that awPDF_CheckStatus and awPDF_ConvertCancel hand back,
/// as part 001's awConst names them.
/// </summary>
internal static class awConst
{
  public const int AWPDF_SUCCESS = 0;
  /// <summary>
  /// Shares the value 0 with AWPDF_SUCCESS. That causes no clash, since statuses arrive through the
  /// ref Status parameter and never as a return value.
  /// </summary>
  public const int AWPDF_UNINITIALIZED = 0;     // 初期化済み
  public const int AWPDF_WAIT = 1;              // 送信待ち
  public const int AWPDF_SENDING = 2;           // 送信中
  public const int AWPDF_QUEUE = 3;             // 変換待ち
  public const int AWPDF_PROCESSING = 4;        // 変換中
  public const int AWPDF_CONVERTED = 5;         // 変換完了
  public const int AWPDF_RECEIVING = 6;         // 受信中
  public const int AWPDF_COMPLETE = 7;          // 完了
  /// <summary>
  /// An abnormal end; the reason is read from the ErrorCode and ErrorMsg outputs of the same
  /// CheckStatus call.
  /// </summary>
  public const int AWPDF_ABEND = 8;             // エラー
  public const int AWPDF_CANCEL_REQUEST = 9;    // キャンセル中
  public const int AWPDF_CANCEL_COMPLETE = 10;  // キャンセル済
}
