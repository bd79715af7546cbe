''' <summary>
''' データアクセスに失敗したときにスローされる例外
''' </summary>
Public Class DAOException
    Inherits Exception

    ''' <summary>
    ''' Use this form when there is no underlying cause.
    ''' </summary>
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    ''' <summary>
    ''' This form keeps the original provider error as InnerException.
    ''' </summary>
    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub

End Class

''' <summary>
''' 該当するデータが無いときにスローされる例外
''' </summary>
Public Class EntityNotFoundException
    Inherits DAOException

    ''' <summary>
    ''' This separate type lets callers tell "no matching row" apart from other data failures.
    ''' </summary>
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

End Class
