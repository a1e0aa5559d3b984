Namespace GridReport
''' <summary>
''' One report field; DBFieldName links it to a table column.
''' </summary>
Public Class FieldInfo

    Public Name As String '字段名称
    Public Tag As String '标签
    Public FieldType As gregn6Lib.GRFieldType '字段类型
    Public Format As String '格式化字符串
    Public GetDisplayTextScript As String '获取显示文本脚本
    Public Length As Integer '计算域,数学表达式字符串最大长度
    Public RTrimBlankChars As Boolean '长文本字符串，是否忽略尾部空格
    Public DBFieldName As String '对应数据库表字段名称
End Class
End Namespace
