' Carries one recognised gesture to event handlers: its type and the points where it began and
' ended, all fixed at construction. AcceptGesture starts False and is the only settable member, so
' a handler can set it to tell the raiser whether to act on the gesture.
Imports System.Drawing

Namespace Gestures
Public Class GestureEventArgs
    Inherits EventArgs

    Private gGestureType As GestureType
    Private pGestureStart As Point
    Private pGestureEnd As Point
    Private bAcceptGesture As Boolean

    Public ReadOnly Property GestureType() As GestureType
        Get
            Return gGestureType
        End Get
    End Property
    Public ReadOnly Property GestureStartPosition() As Point
        Get
            Return pGestureStart
        End Get
    End Property
    Public ReadOnly Property GestureEndPosition() As Point
        Get
            Return pGestureEnd
        End Get
    End Property
    Public Property AcceptGesture() As Boolean
        Get
            Return bAcceptGesture
        End Get
        Set(ByVal Value As Boolean)
            bAcceptGesture = Value
        End Set
    End Property

    Public Sub New(ByVal gestureType As GestureType, ByVal gestureStartPosition As Point, ByVal gestureEndPosition As Point)
        Me.gGestureType = gestureType
        Me.pGestureStart = gestureStartPosition
        Me.pGestureEnd = gestureEndPosition
        ' Handlers must opt in; a gesture that no handler accepts stays False.
        Me.bAcceptGesture = False
    End Sub
End Class
End Namespace
