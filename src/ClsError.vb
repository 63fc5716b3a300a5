''' <summary>
''' The result of a modFileDIR call: whether it failed, the exception that made it fail (if any),
''' and the data it returns (or a message on failure).
''' </summary>
Public Class ClsError
    Private cbolHasError As Boolean
    Private cexException As Exception
    Private cobjReturnData As Object

    Public Sub New(ByVal pbolHasError As Boolean, ByVal pexException As Exception, ByVal pobjReturnData As Object)
        cbolHasError = pbolHasError
        cexException = pexException
        cobjReturnData = pobjReturnData
    End Sub

    Public ReadOnly Property HasError As Boolean
        Get
            Return cbolHasError
        End Get
    End Property

    Public ReadOnly Property Exception As Exception
        Get
            Return cexException
        End Get
    End Property

    Public ReadOnly Property ReturnData As Object
        Get
            Return cobjReturnData
        End Get
    End Property
End Class
