''' <summary>
''' Shared module-wide fields: a zh-CN culture, the product version formatted with it, and the image
''' file name.
''' </summary>
Module Mod_Basic
    Public Culture As New System.Globalization.CultureInfo("zh-CN")      '使用中文系统资源

    '-----------------------------------------
    '文字状态栏
    '-----------------------------------------
    Public buildno As String = Application.ProductVersion.ToString(Culture)   '获取最后编译版本号
    ''' <summary>
    ''' Starts as an empty string, not Nothing.
    ''' </summary>
    Public FilePath As String = String.Empty               '图像文件名
End Module
