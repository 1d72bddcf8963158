Namespace acs.vbAccelerator.Components.Win32
''' <summary>
''' Follows a drag with the right mouse button held and raises MouseGesture when the button is
''' released. A right click without movement is no gesture and passes on unchanged.
''' </summary>
Public Class MouseGestureFilter
    Implements IMessageFilter

    Private Const WM_MOUSEMOVE As Integer = &H200
    Private Const WM_RBUTTONDOWN As Integer = &H204
    Private Const WM_RBUTTONUP As Integer = &H205

    ' A step shorter than this is not sorted yet, and a leg shorter than this is jitter.
    Private Const MinimumStep As Integer = 8
    Private Const MinimumLeg As Integer = 20

    Private m_blnTracking As Boolean
    Private m_objPoints As New ArrayList

    Public Event MouseGesture As MouseGestureEventHandler

    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        Select Case m.Msg
            Case WM_RBUTTONDOWN
                m_blnTracking = True
                m_objPoints.Clear()
                m_objPoints.Add(GetScreenPoint(m))
            Case WM_MOUSEMOVE
                If m_blnTracking Then m_objPoints.Add(GetScreenPoint(m))
            Case WM_RBUTTONUP
                If Not m_blnTracking Then Return False
                m_blnTracking = False
                m_objPoints.Add(GetScreenPoint(m))
                Dim gestureType As MouseGestureTypes = GetGestureType(m_objPoints)
                If gestureType = MouseGestureTypes.NoGesture Then Return False
                Dim args As New MouseGestureEventArgs(gestureType, m_objPoints(0), m_objPoints(m_objPoints.Count - 1))
                RaiseEvent MouseGesture(Me, args)
                ' An accepted gesture is handled here, so the button-up goes no further.
                Return args.AcceptGesture
        End Select
        Return False
    End Function

    ' The message's point is relative to its window; the stroke is followed on the screen, since
    ' it may cross several controls.
    Private Function GetScreenPoint(ByVal m As Message) As Point
        Dim pt As New Point(CShort(m.LParam.ToInt32() And &HFFFF), CShort((m.LParam.ToInt32() >> 16) And &HFFFF))
        Dim ctl As Control = Control.FromHandle(m.HWnd)
        If ctl Is Nothing Then Return pt
        Return ctl.PointToScreen(pt)
    End Function

    ''' <summary>
    ''' Sorts the stroke into legs by the main direction of each step, drops the legs too short to
    ''' count, and names the one or two legs that remain.
    ''' </summary>
    Friend Shared Function GetGestureType(ByVal objPoints As ArrayList) As MouseGestureTypes
        Dim legs As New ArrayList
        Dim lengths As New ArrayList
        Dim anchor As Point = objPoints(0)
        Dim pt As Point
        For Each pt In objPoints
            Dim dx As Integer = pt.X - anchor.X
            Dim dy As Integer = pt.Y - anchor.Y
            If Math.Abs(dx) >= MinimumStep Or Math.Abs(dy) >= MinimumStep Then
                Dim direction As MouseGestureTypes
                If Math.Abs(dx) >= Math.Abs(dy) Then
                    direction = IIf(dx > 0, MouseGestureTypes.EastGesture, MouseGestureTypes.WestGesture)
                Else
                    direction = IIf(dy > 0, MouseGestureTypes.SouthGesture, MouseGestureTypes.NorthGesture)
                End If
                AddLeg(legs, lengths, direction, Math.Max(Math.Abs(dx), Math.Abs(dy)))
                anchor = pt
            End If
        Next

        Dim keptLegs As New ArrayList
        Dim keptLengths As New ArrayList
        Dim i As Integer
        For i = 0 To legs.Count - 1
            If lengths(i) >= MinimumLeg Then AddLeg(keptLegs, keptLengths, legs(i), lengths(i))
        Next

        Select Case keptLegs.Count
            Case 1
                Return keptLegs(0)
            Case 2
                Return GetTwoLegGesture(keptLegs(0), keptLegs(1))
        End Select
        Return MouseGestureTypes.NoGesture
    End Function

    ' A step in the direction of the last leg lengthens it; another direction starts a new leg.
    Private Shared Sub AddLeg(ByVal legs As ArrayList, ByVal lengths As ArrayList, ByVal direction As MouseGestureTypes, ByVal length As Integer)
        If legs.Count > 0 AndAlso legs(legs.Count - 1) = direction Then
            lengths(lengths.Count - 1) += length
        Else
            legs.Add(direction)
            lengths.Add(length)
        End If
    End Sub

    Private Shared Function GetTwoLegGesture(ByVal first As MouseGestureTypes, ByVal second As MouseGestureTypes) As MouseGestureTypes
        Select Case first Or (second << 4)
            Case MouseGestureTypes.NorthGesture Or (MouseGestureTypes.EastGesture << 4) : Return MouseGestureTypes.NorthThenEastGesture
            Case MouseGestureTypes.SouthGesture Or (MouseGestureTypes.EastGesture << 4) : Return MouseGestureTypes.SouthThenEastGesture
            Case MouseGestureTypes.SouthGesture Or (MouseGestureTypes.WestGesture << 4) : Return MouseGestureTypes.SouthThenWestGesture
            Case MouseGestureTypes.NorthGesture Or (MouseGestureTypes.WestGesture << 4) : Return MouseGestureTypes.NorthThenWestGesture
            Case MouseGestureTypes.EastGesture Or (MouseGestureTypes.NorthGesture << 4) : Return MouseGestureTypes.EastThenNorthGesture
            Case MouseGestureTypes.EastGesture Or (MouseGestureTypes.SouthGesture << 4) : Return MouseGestureTypes.EastThenSouthGesture
            Case MouseGestureTypes.WestGesture Or (MouseGestureTypes.SouthGesture << 4) : Return MouseGestureTypes.WestThenSouthGesture
            Case MouseGestureTypes.WestGesture Or (MouseGestureTypes.NorthGesture << 4) : Return MouseGestureTypes.WestThenNorthGesture
        End Select
        Return MouseGestureTypes.NoGesture
    End Function
End Class
End Namespace
