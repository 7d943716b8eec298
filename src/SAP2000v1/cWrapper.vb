''' <summary>
''' Base of the handwritten wrappers: each forwards its calls to ObjInner, the object it wraps.
''' </summary>
Public MustInherit Class cWrapper(Of T)

    Protected ReadOnly ObjInner As T

    ''' <summary>
    ''' Wraps an object that is already at hand.
    ''' </summary>
    Public Sub New(ByVal objInner As Object)
        Me.ObjInner = CType(objInner, T)
    End Sub

    ''' <summary>
    ''' Wraps the object that a remoting channel serves under this name (its URL).
    ''' </summary>
    Public Sub New(ByVal channelName As String)
        Me.New(Activator.GetObject(GetType(T), channelName))
    End Sub

End Class
