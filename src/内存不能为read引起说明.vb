''' <summary>
''' Declares a class whose body is empty, so it adds no behavior.
''' </summary>
Public Class 内存不能为read引起说明

End Class
