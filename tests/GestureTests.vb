Imports acs.vbAccelerator.Components.Win32

Public Class GestureTests

    Private Function Stroke(ByVal ParamArray points() As Integer) As ArrayList
        Dim list As New ArrayList
        For i As Integer = 0 To points.Length - 1 Step 2
            list.Add(New Point(points(i), points(i + 1)))
        Next
        Return list
    End Function

    <Fact>
    Public Sub StrokesSortIntoGestureTypes()
        Assert.Equal(MouseGestureTypes.EastGesture, MouseGestureFilter.GetGestureType(Stroke(0, 0, 40, 3, 80, -2, 120, 4)))
        Assert.Equal(MouseGestureTypes.WestGesture, MouseGestureFilter.GetGestureType(Stroke(100, 0, 0, 5)))
        Assert.Equal(MouseGestureTypes.NorthGesture, MouseGestureFilter.GetGestureType(Stroke(0, 100, 2, 50, 0, 0)))
        Assert.Equal(MouseGestureTypes.SouthGesture, MouseGestureFilter.GetGestureType(Stroke(0, 0, 0, 100)))
        Dim legs() As Point = {New Point(0, -60), New Point(0, 60), New Point(60, 0), New Point(-60, 0)}
        Dim names() As String = {"North", "South", "East", "West"}
        For first As Integer = 0 To 3
            For second As Integer = 0 To 3
                ' a leg in the same direction again is one leg, and a turn back is no gesture
                Dim expected As MouseGestureTypes = MouseGestureTypes.NoGesture
                [Enum].TryParse(IIf(first = second, "", names(first) & "Then") & names(second) & "Gesture", expected)
                Dim corner As Point = legs(first)
                Assert.Equal(expected, MouseGestureFilter.GetGestureType(Stroke(0, 0, corner.X, corner.Y, corner.X + legs(second).X, corner.Y + legs(second).Y)))
            Next
        Next
        ' a short wobble on the way is jitter, a click is no gesture, and three legs are none
        Assert.Equal(MouseGestureTypes.NorthThenWestGesture, MouseGestureFilter.GetGestureType(Stroke(0, 0, 0, -60, 12, -60, 0, -60, -60, -60)))
        Assert.Equal(MouseGestureTypes.NoGesture, MouseGestureFilter.GetGestureType(Stroke(0, 0, 5, 3)))
        Assert.Equal(MouseGestureTypes.NoGesture, MouseGestureFilter.GetGestureType(Stroke(0, 0, 0, -60, 60, -60, 60, 0)))
    End Sub

    ' Drags with the right button held.
    Private Sub Drag(ByVal wizard As frmWizard, ByVal ParamArray offsets() As Integer)
        ' from a spot that is empty on every step
        Dim start As Point = wizard.PointToScreen(New Point(450, 330))
        Dim script As String = "mousemove " & start.X & " " & start.Y & " mousedown 3"
        For i As Integer = 0 To offsets.Length - 1 Step 2
            For part As Integer = 1 To 4
                script &= " sleep 0.02 mousemove " & start.X + offsets(i) * part \ 4 & " " & start.Y + offsets(i + 1) * part \ 4
            Next
            start.Offset(offsets(i), offsets(i + 1))
        Next
        RunXdotool(script & " mouseup 3")
    End Sub

    <Fact>
    Public Sub RightButtonDragsGoNextBackAndRestart()
        Dim wizard As frmWizard = StartWizard()
        wizard.ShowWelcomeScreen = True
        Drag(wizard, 150, 0)
        Assert.True(wizard.tabCriteria.Visible)
        Drag(wizard, -150, 0)
        Assert.True(wizard.tabWelcome.Visible)
        Drag(wizard, 150, 0)
        Drag(wizard, 0, -80, -120, 0)
        Assert.True(wizard.tabWelcome.Visible)

        ' a right click that does not move is no gesture and goes on as a right click
        Dim filter As MouseGestureFilter = GetField(wizard, "_m_objMouseGestureFilter")   ' WithEvents keeps it here
        Dim click As Message = Message.Create(wizard.Handle, &H204, IntPtr.Zero, New IntPtr(10 Or (10 << 16)))
        filter.PreFilterMessage(click)
        click.Msg = &H205
        Assert.False(filter.PreFilterMessage(click))
        CloseWizard(wizard)
    End Sub

End Class
