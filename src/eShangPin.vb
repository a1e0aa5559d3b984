''' <summary>
''' Products and stock (货品 管理).
''' </summary>
Public Class eShangPin
    Inherits Form
End Class
