''' <summary>
''' Return value and job states of awPDF.dll. AWPDF_SUCCESS is what every call returns on success;
''' the states are what awPDF_CheckStatus and awPDF_ConvertCancel hand back in Status.
''' </summary>
Module awConst
    Public Const AWPDF_SUCCESS As Integer = 0

    Public Const AWPDF_UNINITIALIZED As Integer = 0     '初期化済み
    Public Const AWPDF_WAIT As Integer = 1              '送信待ち
    Public Const AWPDF_SENDING As Integer = 2           '送信中
    Public Const AWPDF_QUEUE As Integer = 3             '変換待ち
    Public Const AWPDF_PROCESSING As Integer = 4        '変換中
    Public Const AWPDF_CONVERTED As Integer = 5         '変換完了
    Public Const AWPDF_RECEIVING As Integer = 6         '受信中
    Public Const AWPDF_COMPLETE As Integer = 7          '完了
    Public Const AWPDF_ABEND As Integer = 8             'エラー
    Public Const AWPDF_CANCEL_REQUEST As Integer = 9    'キャンセル中
    Public Const AWPDF_CANCEL_COMPLETE As Integer = 10  'キャンセル済
End Module
