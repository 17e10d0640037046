''' <summary>
''' Base of the program's data panels: AllowEdit says whether the panel may change its data, and
''' IsWorkingState whether it is busy.
''' </summary>
Public Class DataControl
    Inherits UserControl

    Public Property AllowEdit As Boolean
    Public Property IsWorkingState As Boolean
End Class
