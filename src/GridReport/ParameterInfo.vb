Namespace GridReport
''' <summary>
''' One report parameter; Value stays text whatever DataType says.
''' </summary>
Public Class ParameterInfo
    Public Name As String '参数名称
    Public Tag As String '标签
    Public DataType As gregn6Lib.GRParameterDataType '数据类型
    Public Format As String '格式化字符串
    Public Value As String '默认值
End Class
End Namespace
