' Implements cAutoSeastate by passing every call, with its arguments in the same order, to
' ObjInner and returning the inner integer result unchanged; construction hands either an existing
' inner object or a channel name to the cWrapper base.
Option Explicit On

Friend Class wAutoSeastate
    Inherits cWrapper(Of cAutoSeastate)
    Implements cAutoSeastate

#Region "Wrapped functions"

    ''' <summary>
    ''' Private members marked Implements can be called only through a cAutoSeastate reference, not
    ''' through wAutoSeastate directly.
    ''' </summary>
    Private Function SetNone(ByVal Name As String) As Integer Implements cAutoSeastate.SetNone
        Return ObjInner.SetNone(Name)
    End Function

    ''' <summary>
    ''' Every ByRef output, including both arrays, gets whatever the inner GetAuto writes; nothing
    ''' is checked or defaulted here.
    ''' </summary>
    Private Function GetAuto(ByVal Name As String, ByRef LoadMethod As Integer, ByRef CSys As String, ByRef AdjustGravityLat As Boolean, ByRef AdjustGravityLatFactor As Double, ByRef AdjustGravityVert As Boolean, ByRef AdjustGravityVertFactor As Double, ByRef CenterRotation() As Double, ByRef Parameters() As Double, ByRef IgnorePhase As Boolean) As Integer Implements cAutoSeastate.GetAuto
        Return ObjInner.GetAuto(Name, LoadMethod, CSys, AdjustGravityLat, AdjustGravityLatFactor, AdjustGravityVert, AdjustGravityVertFactor, CenterRotation, Parameters, IgnorePhase)
    End Function

    ''' <summary>
    ''' No argument checks happen here, so array lengths and LoadMethod values are left to the inner
    ''' call.
    ''' </summary>
    Private Function SetAuto(ByVal Name As String, ByVal LoadMethod As Integer, ByVal CSys As String, ByVal AdjustGravityLat As Boolean, ByVal AdjustGravityLatFactor As Double, ByVal AdjustGravityVert As Boolean, ByVal AdjustGravityVertFactor As Double, ByVal CenterRotation() As Double, ByVal Parameters() As Double, ByVal IgnorePhase As Boolean) As Integer Implements cAutoSeastate.SetAuto
        Return ObjInner.SetAuto(Name, LoadMethod, CSys, AdjustGravityLat, AdjustGravityLatFactor, AdjustGravityVert, AdjustGravityVertFactor, CenterRotation, Parameters, IgnorePhase)
    End Function

#End Region

#Region "Additional handwritten functions"

    Public Sub New(ByVal objInner As Object)
        MyBase.New(objInner)
    End Sub

    ''' <summary>
    ''' This overload is chosen when a String is passed rather than an object.
    ''' </summary>
    Public Sub New(ByVal channelName As String)
        MyBase.New(channelName)
    End Sub

#End Region

End Class
