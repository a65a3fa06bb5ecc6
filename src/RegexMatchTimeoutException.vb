''' <summary>
''' Defines a serializable exception whose four constructors pass their arguments straight to
''' Exception, the protected one rebuilding an instance from serialized data.
''' </summary>
<Serializable()> _
Friend Class RegexMatchTimeoutException
    Inherits Exception

    Public Sub New()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub

    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub

End Class
