' Gesture directions as single-bit flags, so any set of them fits in one Integer.
Imports System.Drawing.Drawing2D

Namespace Gestures

    ''' <summary>
    ''' Each value is a power of two, so values combine with Or and are tested with And.
    ''' </summary>
    <Flags()> _
    Public Enum GestureType As Integer
        None = 0
        Up = 1
        Down = 2
        Left = 4
        Right = 8
        UpAndLeft = 16
        DownAndLeft = 32
        DownAndRight = 64
        UpAndRight = 128
        LeftAndUp = 256
        LeftAndDown = 512
        RightAndDown = 1024
        RightAndUp = 2048
        ''' <summary>
        ''' All twelve direction bits, 1 through 2048, are set, giving 4095.
        ''' </summary>
        AllTypes = _
            Up Or _
            Down Or _
            Left Or _
            Right Or _
            UpAndLeft Or _
            DownAndLeft Or _
            DownAndRight Or _
            UpAndRight Or _
            LeftAndUp Or _
            LeftAndDown Or _
            RightAndDown Or _
            RightAndUp
    End Enum

End Namespace
