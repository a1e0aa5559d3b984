Namespace GridReport
Public Class GroupInfo

    Public Name As String '组名称
    Public Tag As String  '组标签
    Public ByFields As String 'By字段,多个字段用'分隔
    Public PageGroup As Boolean '是否在新页面显示一个组
    Public LimitsPerPage As Integer '一页最多打印记录数,0=不限制
    ''' <summary>
    ''' Name of the summary box groups are sorted by; SortAsc sets direction.
    ''' </summary>
    Public SortSummaryBox As String
    Public SortAsc As Boolean 'SortSummaryBox 是否升序排列
    Public GroupBeginScript As String '组开始Script
    Public GroupEndScript As String '组结束Script
End Class
End Namespace
