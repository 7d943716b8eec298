' Stand-in for the host programs SAP2000 and ETABS, whole analysis programs that are not rebuilt
' here. Built from this one source as SAP2000.exe and ETABS.exe. The API library's
' Helper.CreateObject loads the program and calls Program.CreateObject, which hands out the API
' object: a proxy over a ModelStore that serves the SAP2000v1, ETABSv17 and CSiAPIv1 interfaces
' alike.
Imports System.Reflection
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies

Public Module Program

    Sub Main()
        Console.WriteLine("Stand-in analysis program: its model is opened through the API library's Helper.CreateObject.")
    End Sub

    ''' <summary>
    ''' The API object of a newly started program, holding an empty model.
    ''' </summary>
    Public Function CreateObject() As Object
        Return New ApiProxy(New ModelStore(), "", GetType(IDisposable)).GetTransparentProxy()
    End Function

End Module

''' <summary>
''' Answers every call made through an API interface: a property such as SapModel or PropFrame
''' gives a proxy for the named group of functions, and a function goes to the model store.
''' </summary>
Public Class ApiProxy
    Inherits RealProxy
    Implements IRemotingTypeInfo

    Public ReadOnly Store As ModelStore
    Private ReadOnly collection As String

    Public Sub New(store As ModelStore, collection As String, type As Type)
        MyBase.New(type)
        Me.Store = store
        Me.collection = collection
    End Sub

    Public Overrides Function Invoke(msg As IMessage) As IMessage
        Dim methodCall As IMethodCallMessage = CType(msg, IMethodCallMessage)
        Dim method As MethodInfo = CType(methodCall.MethodBase, MethodInfo)
        Dim args() As Object = methodCall.Args
        Dim result As Object
        If method.Name.StartsWith("get_") Then
            Dim group As String = method.Name.Substring(4)
            result = New ApiProxy(Store, If(group = "SapModel", "", group), method.ReturnType).GetTransparentProxy()
        Else
            result = ModelStore.ToType(Store.Answer(collection, method, args), method.ReturnType)
        End If
        Return New ReturnMessage(result, args, args.Length, methodCall.LogicalCallContext, methodCall)
    End Function

    Public Function CanCastTo(fromType As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
        Return fromType.IsInterface
    End Function

    Public Property TypeName As String Implements IRemotingTypeInfo.TypeName
End Class
