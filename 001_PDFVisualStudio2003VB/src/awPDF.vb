''' <summary>
''' Declares the native entry points of awPDF.dll that the forms call. Each function returns an
''' Integer code that callers compare with awConst.AWPDF_SUCCESS. Strings go out as null-terminated
''' ANSI strings through LPStr marshalling, and values the library reports come back through ByRef
''' parameters. awPDF_ConnectServer hands back the session id that most of the other calls take as
''' their first argument.
''' </summary>
Module awPDF
    Public Declare Function awPDF_InitializeLibrary Lib "awPDF.dll" () As Integer

    ''' <summary>
    ''' SessionID is filled on return. The form keeps it as SID and passes it to the job, status and
    ''' cancel calls.
    ''' </summary>
    Public Declare Function awPDF_ConnectServer Lib "awPDF.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal Host As String, ByVal PortNo As Integer, ByRef SessionID As Integer) As Integer

    ''' <summary>
    ''' Both passwords default to Nothing, which the marshaller passes as a null pointer, so a
    ''' configuration file can be loaded without either one.
    ''' </summary>
    Public Declare Function awPDF_LoadConfigFile Lib "awPDF.dll" (ByVal SessionID As Integer, _
        <MarshalAs(UnmanagedType.LPStr)> ByVal ConfigFileName As String, <MarshalAs(UnmanagedType.LPStr)> Optional ByVal OwnerPassword As String = Nothing, <MarshalAs(UnmanagedType.LPStr)> Optional ByVal UserPassword As String = Nothing) As Integer

    Public Declare Function awPDF_ClearConfigFile Lib "awPDF.dll" (ByVal SessionID As Integer) As Integer

    ''' <summary>
    ''' OverWrite uses the default Boolean marshalling, a four-byte Win32 BOOL.
    ''' </summary>
    Public Declare Function awPDF_ConvertToPDF Lib "awPDF.dll" (ByVal SessionID As Integer, _
        <MarshalAs(UnmanagedType.LPStr)> ByVal FileName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal SaveFileName As String, ByVal OverWrite As Boolean) As Integer

    Public Declare Function awPDF_CombineExecute Lib "awPDF.dll" (ByVal SessionID As Integer, _
        <MarshalAs(UnmanagedType.LPStr)> ByVal SaveFileName As String, ByVal OverWrite As Boolean) As Integer

    Public Declare Function awPDF_CombineAddFile Lib "awPDF.dll" (ByVal SessionID As Integer, _
        <MarshalAs(UnmanagedType.LPStr)> ByVal FileName As String) As Integer

    Public Declare Function awPDF_CombineClearFiles Lib "awPDF.dll" (ByVal SessionID As Integer) As Integer

    Public Declare Function awPDF_RotatePages Lib "awPDF.dll" (ByVal SessionID As Integer, _
        <MarshalAs(UnmanagedType.LPStr)> ByVal FileName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal SaveFileName As String, ByVal OverWrite As Boolean, <MarshalAs(UnmanagedType.LPStr)> ByVal PageRange As String, _
        ByVal RotateAngle As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal Password As String, ByVal RemoveSecurity As Boolean) As Integer

    ''' <summary>
    ''' The arguments are positional: file, save file, overwrite, page range, password and
    ''' remove-security flag. Reordering them here would silently swap the form's text box values.
    ''' </summary>
    Public Declare Function awPDF_DeletePages Lib "awPDF.dll" (ByVal SessionID As Integer, _
        <MarshalAs(UnmanagedType.LPStr)> ByVal FileName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal SaveFileName As String, ByVal OverWrite As Boolean, <MarshalAs(UnmanagedType.LPStr)> ByVal PageRange As String, _
        <MarshalAs(UnmanagedType.LPStr)> ByVal Password As String, ByVal RemoveSecurity As Boolean) As Integer

    Public Declare Function awPDF_RemoveSecurity Lib "awPDF.dll" (ByVal SessionID As Integer, _
        <MarshalAs(UnmanagedType.LPStr)> ByVal FileName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal SaveFileName As String, ByVal OverWrite As Boolean, <MarshalAs(UnmanagedType.LPStr)> ByVal Password As String) As Integer

    ''' <summary>
    ''' All four outputs are ByRef. The forms read Status on every pass, show ServerQueue only when
    ''' it is positive, and read ErrorCode and ErrorMsg only after an abnormal end.
    ''' </summary>
    Public Declare Function awPDF_CheckStatus Lib "awPDF.dll" (ByVal SessionID As Integer, _
        ByRef Status As Integer, ByRef ServerQueue As Integer, ByRef ErrorCode As Integer, <MarshalAs(UnmanagedType.LPStr)> ByRef ErrorMsg As String) As Integer

    ''' <summary>
    ''' Status is ByRef. The form then polls awPDF_CheckStatus until Status is 10, or 7 or 8 when the job ended first.
    ''' </summary>
    Public Declare Function awPDF_ConvertCancel Lib "awPDF.dll" (ByVal SessionID As Integer, _
        ByRef Status As Integer) As Integer

    ''' <summary>
    ''' The form treats this as a single call whose return code is the whole outcome, with no status
    ''' polling afterwards.
    ''' </summary>
    Public Declare Function awPDF_GetServerSetting Lib "awPDF.dll" (ByVal SessionID As Integer, _
        <MarshalAs(UnmanagedType.LPStr)> ByVal SaveFileName As String) As Integer

    ''' <summary>
    ''' For a ByRef LPStr string, the marshaller turns the native string set by the call into a new
    ''' .NET string in the caller's variable.
    ''' </summary>
    Public Declare Function awPDF_GetHost Lib "awPDF.dll" (ByVal SessionID As Integer, _
        <MarshalAs(UnmanagedType.LPStr)> ByRef Host As String) As Integer

    Public Declare Function awPDF_GetPortNo Lib "awPDF.dll" (ByVal SessionID As Integer, _
        ByRef PortNo As Integer) As Integer

    Public Declare Function awPDF_GetMaxFileSize Lib "awPDF.dll" (ByVal SessionID As Integer, _
        ByRef MaxFileSize As Integer) As Integer

    Public Declare Function awPDF_GetServerVersion Lib "awPDF.dll" (ByVal SessionID As Integer, _
        <MarshalAs(UnmanagedType.LPStr)> ByRef ServerVersion As String) As Integer

    Public Declare Function awPDF_GetServerInterfaceVersion Lib "awPDF.dll" (ByVal SessionID As Integer, _
        ByRef ServerInterfaceVersion As Integer) As Integer

    Public Declare Function awPDF_GetServerDriverVersion Lib "awPDF.dll" (ByVal SessionID As Integer, _
        <MarshalAs(UnmanagedType.LPStr)> ByRef ServerDriverVersion As String) As Integer

    Public Declare Function awPDF_GetServerCADVersion Lib "awPDF.dll" (ByVal SessionID As Integer, _
        <MarshalAs(UnmanagedType.LPStr)> ByRef ServerCADVersion As String) As Integer

    Public Declare Function awPDF_GetServerCADDefaultColorMode Lib "awPDF.dll" (ByVal SessionID As Integer, _
        ByRef ServerCADDefaultColorMode As Integer) As Integer

    ''' <summary>
    ''' This and awPDF_GetLibraryInterfaceVersion take no session, so they can be called before any
    ''' connection exists.
    ''' </summary>
    Public Declare Function awPDF_GetLibraryVersion Lib "awPDF.dll" (<MarshalAs(UnmanagedType.LPStr)> ByRef LibraryVersion As String) As Integer

    Public Declare Function awPDF_GetLibraryInterfaceVersion Lib "awPDF.dll" (ByRef LibraryInterfaceVersion As Integer) As Integer

    Public Declare Function awPDF_DisconnectServer Lib "awPDF.dll" (ByVal SessionID As Integer) As Integer

    Public Declare Function awPDF_DisposeLibrary Lib "awPDF.dll" () As Integer

End Module
