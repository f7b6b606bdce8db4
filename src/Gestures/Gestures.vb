#Region " GESTURES "
Imports System.Runtime.InteropServices
Namespace Gestures
    Public Delegate Sub GestureEventHandler(ByVal sender As Object, ByVal e As GestureEventArgs)
    ''' <summary>
    ''' Watches application messages before they are dispatched. A right-button drag is recorded as
    ''' cursor points, the drag is classified on release, and MouseGesture is raised when the result is
    ''' in the enabled mask.
    ''' </summary>
    Public Class GestureFilter
        Implements IMessageFilter
        Public Event MouseGesture As GestureEventHandler
        Private Const WM_ACTIVATE As Integer = 6
        Private Const WM_RBUTTONDOWN As Integer = &H204
        Private Const WM_MOUSEMOVE As Integer = &H200
        Private Const WM_RBUTTONUP As Integer = &H205
        Private Const DEFAULT_HYSTERESIS_PIXELS As Integer = 8
        Protected hysteresis As Integer = DEFAULT_HYSTERESIS_PIXELS
        <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True, EntryPoint:="PostMessage")> _
        Private Shared Function PostMessage(ByVal hwnd As System.IntPtr, _
        ByVal wMsg As Integer, ByVal wParam As Integer, _
        ByVal lParam As Integer) As Integer
        End Function
        Private gGestureType As GestureType = GestureType.None
        Public Property GestureType() As GestureType
            Get
                Return gGestureType
            End Get
            Set(ByVal Value As GestureType)
                gGestureType = Value
            End Set
        End Property
        Private checkGesture As Boolean = False
        Public Function PreFilterMessage(ByRef m As System.Windows.Forms.Message) _
          As Boolean Implements System.Windows.Forms.IMessageFilter.PreFilterMessage

            Dim returnValue As Boolean = False

            ' A mask of zero or less turns recognition off, and every message passes through
            ' untouched.
            If gGestureType > 0 Then

                If checkGesture Then

                    ' Tracking only starts at a right-button down. Moves, releases and activations
                    ' are ignored until then.
                    If m.Msg = WM_MOUSEMOVE Then

                        ' Points come from Cursor.Position in screen coordinates, not from the
                        ' message. Every mouse move the application sees while tracking is added.
                        AddToGesture()

                    ElseIf m.Msg = WM_RBUTTONUP Then

                        returnValue = EndGesture()

                        'send mouse gesture
                        If returnValue Then

                            ' The replacement button-up carries this fixed lParam rather than the
                            ' real cursor position. EndGesture has already cleared checkGesture,
                            ' so when the posted message comes back through this filter it passes
                            ' through and does not start or end a gesture.
                            Dim GestureLparam As Integer = &H7FFF7FFF

                            ' PostMessage is a Windows call, made only on Windows.
                            If Environment.OSVersion.Platform = PlatformID.Win32NT Then PostMessage(m.HWnd, WM_RBUTTONUP, m.WParam.ToInt32, GestureLparam)

                        End If

                    ElseIf m.Msg = WM_ACTIVATE Then

                        ' Activation abandons the drag in progress. The next right-button down
                        ' starts a fresh list.
                        checkGesture = False

                    End If

                ElseIf m.Msg = WM_RBUTTONDOWN Then

                    ' The button-down itself is never swallowed, because returnValue stays False.
                    BeginGesture()

                End If

            End If

            ' True only when an accepted gesture swallowed the real right-button up.
            Return returnValue

        End Function
        ''' <summary>
        ''' Stays Nothing until the first BeginGesture. AddToGesture and EndGesture are only reached
        ''' after BeginGesture has created the list.
        ''' </summary>
        Private GestureArray As ArrayList = Nothing
        Private Sub BeginGesture()
            'Initialize the collection
            GestureArray = New ArrayList
            'Add current point to our collection
            GestureArray.Add(System.Windows.Forms.Cursor.Position)
            'Set flag
            checkGesture = True

        End Sub
        Private Sub AddToGesture()
            'Add current cursor location to the array
            GestureArray.Add(System.Windows.Forms.Cursor.Position)
        End Sub
        Private recordGesture As GestureType = GestureType.None
        ''' <summary>
        ''' Direction is judged from the first and last points only. Returns True only when a
        ''' gesture in the mask was raised and a handler set AcceptGesture.
        ''' </summary>
        Private Function EndGesture() As Boolean
            'Clear the flag
            checkGesture = False
            'Return value, to be determined
            Dim returnValue As Boolean = False
            'Temporary placeholders for start and end points
            Dim tempBegin, tempEnd As System.Drawing.Point
            'Add our final point to the collection
            GestureArray.Add(System.Windows.Forms.Cursor.Position)
            'Get the starting and ending points from the collected values
            tempBegin = CType(GestureArray.Item(0), System.Drawing.Point)
            ' The list always holds at least two points, one from BeginGesture and one added just
            ' above, so both indexes are valid.
            tempEnd = CType(GestureArray.Item(GestureArray.Count - 1), System.Drawing.Point)
            'Get the variance 
            Dim horizontalVariance As Integer = tempBegin.X - tempEnd.X
            Dim verticalVariance As Integer = tempBegin.Y - tempEnd.Y
            'Remember the movement directions
            Dim isMovingUp As Boolean = False
            Dim isMovingDown As Boolean = False
            Dim isMovingLeft As Boolean = False
            Dim isMovingRight As Boolean = False
            'If the vertical movement is large enough, determine going up or down
            'and flag the other direction
            If Math.Abs(verticalVariance) > DEFAULT_HYSTERESIS_PIXELS Then
                isMovingUp = (verticalVariance > 0)
                isMovingDown = Not isMovingUp
            End If
            'If the horizontal movement is large enough, determine going left or right
            'and flag the other direction
            If Math.Abs(horizontalVariance) > DEFAULT_HYSTERESIS_PIXELS Then
                isMovingRight = (horizontalVariance < 0)
                isMovingLeft = Not isMovingRight
            End If
            'If the gesture reflects diagonal movement, determine if there is a
            'dominant direction that can be used
            If (isMovingUp Or isMovingDown) And (isMovingLeft Or isMovingRight) Then
                ' Both variances exceed 8 here, so neither division is by zero. For example, 80
                ' across and 10 down gives 8 > 7, which collapses to horizontal only. 70 and 10
                ' gives exactly 7, which stays diagonal.
                If Math.Abs(horizontalVariance) > Math.Abs(verticalVariance) Then
                    If (Math.Abs(horizontalVariance) / Math.Abs(verticalVariance)) > 7 Then
                        'Deviation too far from vertical, use only horizontal direction
                        isMovingUp = False
                        isMovingDown = False
                    End If
                Else
                    If (Math.Abs(verticalVariance) / Math.Abs(horizontalVariance)) > 7 Then
                        'Deviation too far from horizontal, use only vertical direction
                        isMovingLeft = False
                        isMovingRight = False
                    End If
                End If
            End If
            'We now have our primary directions, now looking for secondary directions
            recordGesture = GestureType.None
            If isMovingUp Or isMovingDown Then
                If isMovingLeft Or isMovingRight Then
                    'This is a diagonal gesture, so we will determine it using the interpreter
                    recordGesture = interpretGesture(tempBegin, tempEnd, isMovingUp, isMovingDown, isMovingLeft, isMovingRight)
                Else
                    'This is a simple up or down gesture
                    If isMovingUp Then
                        recordGesture = GestureType.Up
                    Else
                        recordGesture = GestureType.Down
                    End If
                End If
            ElseIf isMovingLeft Or isMovingRight Then
                'This is a simple left or right gesture
                If isMovingLeft Then
                    recordGesture = GestureType.Left
                Else
                    recordGesture = GestureType.Right
                End If
            End If
            If recordGesture <> GestureType.None Then
                'There was some sort of movement
                If (Me.GestureType And recordGesture) <> 0 Then
                    'The gesture was registered as a valid gesture, so raise an event
                    Dim myGestureEventArgs As New GestureEventArgs(recordGesture, tempBegin, tempEnd)
                    ' Handlers run synchronously inside the message filter. AcceptGesture is read
                    ' after all of them return.
                    RaiseEvent MouseGesture(Me, myGestureEventArgs)
                    'Determine whether the end point is to supress the contextmenu event
                    returnValue = myGestureEventArgs.AcceptGesture
                End If
            End If

            Return returnValue

        End Function
        ''' <summary>
        ''' Classifies a diagonal drag by which side of the start-to-end line most of the recorded
        ''' points fall on.
        ''' </summary>
        Private Function interpretGesture(ByVal Beginning As System.Drawing.Point, _
          ByVal Ending As System.Drawing.Point, ByVal Up As Boolean, ByVal Down As Boolean, _
          ByVal Left As Boolean, ByVal Right As Boolean) As GestureType
            'Because this gesture involes diagonal movement, find out if this is
            'a curved gesture, or just a corner. To do this, find out how many
            'points fall above the line drawn between the beginning and ending points.

            'Initialize the return value
            Dim returnValue As GestureType = GestureType.None

            'Iterate through the collected points keeping track of how many fall
            'above and below the beginning-ending line
            Dim exceededCounter As Integer = 0
            Dim notExceededCounter As Integer = 0
            Dim currentPoint As System.Drawing.Point
            Dim tempResult As Integer
            For Each currentPoint In GestureArray
                ' This is the Y of the start-to-end line at the point's X. The divisor is never
                ' zero, because horizontal movement exceeded 8. For example, start (0,0) and end
                ' (20,-20) give y = -x, so point (10,-5) lies below the line at -10.
                tempResult = CInt(((currentPoint.X - Beginning.X) * (Beginning.Y - Ending.Y)) / _
                (Beginning.X - Ending.X) + Beginning.Y)
                ' A larger Y is lower on screen. Ties, including the start and end points
                ' themselves, count toward notExceededCounter.
                If currentPoint.Y > tempResult Then
                    exceededCounter += 1
                Else
                    notExceededCounter += 1
                End If
            Next
            'The decision is based on the directions and the point counts
            If Up Then
                If Left Then
                    ' Equal counts fall to the second choice in each pair.
                    If exceededCounter > notExceededCounter Then
                        returnValue = GestureType.LeftAndUp
                    Else
                        returnValue = GestureType.UpAndLeft
                    End If
                Else
                    If exceededCounter > notExceededCounter Then
                        returnValue = GestureType.RightAndUp
                    Else
                        returnValue = GestureType.UpAndRight
                    End If
                End If
            ElseIf Down Then
                If Left Then
                    If exceededCounter > notExceededCounter Then
                        returnValue = GestureType.DownAndLeft
                    Else
                        returnValue = GestureType.LeftAndDown
                    End If
                Else
                    If exceededCounter > notExceededCounter Then
                        returnValue = GestureType.DownAndRight
                    Else
                        returnValue = GestureType.RightAndDown
                    End If
                End If
            End If

            Return returnValue

        End Function
        Public Sub New()
            MyBase.New()
            ' With no mask given, every gesture type is enabled.
            gGestureType = GestureType.AllTypes
        End Sub
        Public Sub New(ByVal gestureTypes As GestureType)
            MyBase.New()
            gGestureType = gestureTypes
        End Sub
    End Class
End Namespace
#End Region
