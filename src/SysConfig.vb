''' <summary>
''' Global settings built from the startup folder: key and data file paths, a fixed string and a
''' section marker; fields initialize in order, each path reusing earlier ones.
''' </summary>
Module SysConfig

#Region " 系统变量 "
    '系统运行路径
    Public g_strStartupPath As String = Application.StartupPath
    '系统路径
    Public g_strSystemPath As String = g_strStartupPath & "\"
    '密钥文件
    Public g_strKeyFile As String = g_strSystemPath & "sis.ice"
    '私匙
    Public g_strPK As String = "thisisnotatest"
    '数据文件
    Public g_strDataFile As String = g_strSystemPath & "data.snow"
    '引擎设置段标识
    Public g_strEngineDataSection As String = "[Engine.Data]"
#End Region

End Module
