Namespace acs.vbAccelerator.Components.Win32
''' <summary>
''' Handler for the MouseGesture events.
''' </summary>
Public Delegate Sub MouseGestureEventHandler(ByVal sender As Object, ByVal args As MouseGestureEventArgs)

' Specifies one or more mouse gestures:
<Flags()> Public Enum MouseGestureTypes As Integer
    ''' <summary>
    ''' Each value is a single bit, so several gestures can be combined with Or. NoGesture is zero,
    ''' so test for it by equality rather than with And.
    ''' </summary>
    NoGesture = &H0
    NorthGesture = &H1
    SouthGesture = &H2
    EastGesture = &H4
    WestGesture = &H8
    ''' <summary>
    ''' Two-direction gestures have their own bits and are not the Or of the two single directions.
    ''' </summary>
    NorthThenEastGesture = &H10
    SouthThenEastGesture = &H20
    SouthThenWestGesture = &H40
    NorthThenWestGesture = &H80
    EastThenNorthGesture = &H100
    EastThenSouthGesture = &H200
    WestThenSouthGesture = &H400
    WestThenNorthGesture = &H800
    ''' <summary>
    ''' Holds all twelve gesture bits, 4095. NoGesture adds nothing.
    ''' </summary>
    AllGestureTypes = NorthGesture Or SouthGesture Or EastGesture Or WestGesture _
    Or NorthThenEastGesture Or SouthThenEastGesture Or SouthThenWestGesture Or NorthThenWestGesture _
    Or EastThenNorthGesture Or EastThenSouthGesture Or WestThenSouthGesture Or WestThenNorthGesture
End Enum

' Arguments for the MouseGesture event handler:
Public Class MouseGestureEventArgs
    Inherits System.EventArgs
    Private m_gestureType As MouseGestureTypes
    Private m_gestureStartPosition As Point
    Private m_gestureEndPosition As Point
    Private m_acceptGesture As Boolean

    ' Return the mouse gesture type:
    Public ReadOnly Property GestureType() As MouseGestureTypes
        Get
            Return m_gestureType
        End Get
    End Property
    ' Return the start point of the mouse gesture:
    Public ReadOnly Property GestureStartPosition() As Point
        Get
            Return m_gestureStartPosition
        End Get
    End Property
    ' Return the end point of the mouse gesture:
    Public ReadOnly Property GestureEndPosition() As Point
        Get
            Return m_gestureEndPosition
        End Get
    End Property
    ' Accept (and therefore handle) the gesture:
    Public Property AcceptGesture() As Boolean
        Get
            Return m_acceptGesture
        End Get
        Set(ByVal Value As Boolean)
            m_acceptGesture = Value
        End Set
    End Property
    Public Sub New(ByVal gestureType As MouseGestureTypes, _
    ByVal gestureStartPosition As Point, _
    ByVal gestureEndPosition As Point)
        m_gestureType = gestureType
        m_gestureStartPosition = gestureStartPosition
        m_gestureEndPosition = gestureEndPosition
        ' Every event starts unaccepted, and a handler sets AcceptGesture to True to take the
        ' gesture.
        m_acceptGesture = False
    End Sub
End Class
End Namespace
