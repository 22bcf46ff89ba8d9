''' <summary>
''' システム共通情報
''' </summary>
Public Module GlobalInfo

    '接続先判定（True:SQL Server、False:MDB）
    Public SQLServerFlg As Boolean = False
    'マルチユーザー版判定
    Public MultiUserFlg As Boolean = False

    'SQL Server
    Public SQLServerADR As String = ""
    ''' <summary>
    ''' Catalog names for SQL Server mode; setDataSource_DataMdb_SQLServer and
    ''' setDataSource_UserMdb_SQLServer put them into the SQLOLEDB connection string, with
    ''' SQLServerADR as the Data Source.
    ''' </summary>
    Public SQLServerDBName_DataMdb As String = ""
    Public SQLServerDBName_UserMdb As String = ""

    'MDB（データ用）
    Public MdbFullPath_DataMdb As String = ""
    Public MdbName_DataMdb As String = ""
    ''' <summary>
    ''' When this is empty, getMdbConnectionString leaves out the Jet database password clause.
    ''' </summary>
    Public MdbPW_DataMdb As String = ""

    'MDB（ユーザー用）
    Public MdbFullPath_UserMdb As String = ""
    Public MdbName_UserMdb As String = ""
    ''' <summary>
    ''' Same rule as MdbPW_DataMdb: when empty, the user MDB connection string has no password
    ''' clause.
    ''' </summary>
    Public MdbPW_UserMdb As String = ""

    '端末名
    Public PCName As String = ""

    'ログ出力区分
    Public LogOutputFlg_Debug As String = ""
    Public LogOutputFlg_Info As String = ""
    Public LogOutputFlg_Warn As String = ""
    Public LogOutputFlg_Err As String = ""

    'ログ保持日数（-1:削除しない）
    Public LogHojiNissu_Debug As Integer = -1
    Public LogHojiNissu_Info As Integer = -1
    Public LogHojiNissu_Warn As Integer = -1
    Public LogHojiNissu_Err As Integer = -1

    'ログインユーザー
    Public LoginUser As USERINFOModel = Nothing

    'マスタリスト
    Public LOCALINFOList As New LOCALINFOMst
    ''' <summary>
    ''' Empty until Initialize is called with a connection, so before that GetName returns "" and
    ''' ItemsByKey returns Nothing.
    ''' </summary>
    Public USERINFOList As New USERINFOMst

End Module
