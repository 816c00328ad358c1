Imports Xunit
Imports Quavabex.Zalrerix.FormDesigner

' The canvas's jobs through its public calls and its own mouse handlers. Forms need an X display
' (xvfb-run).
Public Class DesignerCanvasTests

    ''' <summary>
    ''' The helper builds a plain rectangle at a location and size given in canvas units.
    ''' </summary>
    Private Shared Function Rect(x As Single, y As Single, w As Single, h As Single) As RectangleObject
        Return New RectangleObject() With {.Location = New PointF(x, y), .Size = New SizeF(w, h)}
    End Function

#Region " Drawing "

    <Theory>
    <InlineData(DesignerCanvas.ToolModes.DrawRectangle, "RectangleObject")>
    <InlineData(DesignerCanvas.ToolModes.DrawRoundedRectangle, "RoundedRectangleObject")>
    <InlineData(DesignerCanvas.ToolModes.DrawTransparentRectangle, "TransparentRectangleObject")>
    <InlineData(DesignerCanvas.ToolModes.DrawEllipse, "EllipseObject")>
    <InlineData(DesignerCanvas.ToolModes.DrawImage, "ImageObject")>
    Public Sub DraggingWithAToolPlacesOneObjectOfItsKindAndSelectsIt(tool As DesignerCanvas.ToolModes, typeName As String)
        Dim c As New TestCanvas()
        Dim placed As DesignerObject = Nothing
        AddHandler c.ToolsModePlaced_DesignerObject, Sub(ByRef o As DesignerObject) placed = o
        ' The ghosts' anchor and the last ghost's size do not move where a tool starts.
        c.GhostModeObjectsAlignment = DesignerCanvas.AlignmentModes.CenterMiddle
        c.GhostSize = New SizeF(30, 20)
        c.CurrentTool = tool
        ' The drag runs up and to the left, from (140, 90) to (40, 30). The placed object is
        ' expected at the smaller corner, (40, 30), with size (140-40, 90-30) = (100, 60).
        c.Drag(140, 90, 40, 30)

        Dim obj As DesignerObject = Assert.Single(c.Objects)
        Assert.Equal(typeName, obj.GetType().Name)
        Assert.Equal(New PointF(40, 30), obj.Location)
        Assert.Equal(New SizeF(100, 60), obj.Size)
        Assert.Same(obj, placed)
        Assert.Same(obj, Assert.Single(c.SelectedObjects))
        ' Each tool places one object and then returns to None.
        Assert.Equal(DesignerCanvas.ToolModes.None, c.CurrentTool)
    End Sub

    <Fact>
    Public Sub AClickWithoutDragPlacesNothingAndEndsTheTool()
        Dim c As New TestCanvas()
        c.CurrentTool = DesignerCanvas.ToolModes.DrawEllipse
        c.Click(40, 30)
        Assert.Empty(c.Objects)
        Assert.Equal(DesignerCanvas.ToolModes.None, c.CurrentTool)
    End Sub

    <Fact>
    Public Sub LineToolAddsOneLineFromTwoClicksEscapeCancelsAndUndoRemovesIt()
        Dim c As New TestCanvas()
        c.CurrentTool = DesignerCanvas.ToolModes.DrawLine
        ' The first click starts a line and Escape drops it, so the line comes from the next two
        ' clicks, (20, 20) to (120, 60).
        c.Click(10, 10)
        c.PressKey(Keys.Escape)
        c.Click(20, 20)
        c.Click(120, 60)

        Dim line As LineObject = Assert.IsType(Of LineObject)(Assert.Single(c.Objects))
        Assert.Equal(New PointF(20, 20), line.StartPoint)
        Assert.Equal(New PointF(120, 60), line.EndPoint)
        Assert.Equal(DesignerCanvas.ToolModes.None, c.CurrentTool)

        ' Redo is expected to put back the same instance, not a copy.
        c.UndoManager.Undo()
        Assert.Empty(c.Objects)
        c.UndoManager.Redo()
        Assert.Same(line, Assert.Single(c.Objects))

        ' A paste after the line moves its preview and places the clone.
        c.GhostObjects.Add(Rect(0, 0, 10, 10))
        ' In paste mode the next click places a clone at that point. The clone goes after the line
        ' at index 1.
        c.GhostModeState = DesignerCanvas.GhostMode.Paste
        c.Click(200, 100)
        Assert.Equal(New PointF(200, 100), c.Objects(1).Location)
    End Sub

    <Fact>
    Public Sub GhostTextStampsTheTemplateTextHalfAHandleBelowTheClick()
        Dim c As New TestCanvas()
        Dim placed As DesignerObject = Nothing
        AddHandler c.GhostModePlaced_DesignerObject, Sub(ByRef o As DesignerObject) placed = o
        c.Temporary_TextObject.TextValue = "Price"
        c.GhostSize = New SizeF(60, 20)
        c.GhostType = DesignerCanvas.GhostMode.Text
        ' The stamped text is expected 3 units below the click, at (50, 53), which the test name
        ' calls half a handle.
        c.Click(50, 50)

        Dim txt As TextObject = Assert.IsType(Of TextObject)(Assert.Single(c.Objects))
        Assert.Equal("Price", txt.TextValue)
        Assert.False(txt.Editable)
        Assert.Equal(New PointF(50, 53), txt.Location)
        Assert.Same(txt, placed)
        ' A ghost stamp places one object, and then the ghost mode returns to None.
        Assert.Equal(DesignerCanvas.GhostMode.None, c.GhostType)
    End Sub

    <Fact>
    Public Sub GhostImageStampsTheTemplateImageAndDrawsItIntoItsBounds()
        Dim c As New TestCanvas()
        Dim blue As New Bitmap(2, 2)
        Using g As Graphics = Graphics.FromImage(blue)
            g.Clear(Color.Blue)
        End Using
        c.Temporary_ImageObject.Image = blue
        c.GhostSize = New SizeF(40, 40)
        c.GhostType = DesignerCanvas.GhostMode.Image
        ' The 2×2 blue template is stamped with the 40×40 ghost size.
        c.Click(20, 20)

        Dim img As ImageObject = Assert.IsType(Of ImageObject)(Assert.Single(c.Objects))
        Assert.Same(blue, img.Image)
        Using bmp As New Bitmap(100, 100), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            img.Draw(g, 1)
            ' (40, 40) is inside the stamped bounds and (70, 70) is outside. So the image must be
            ' stretched to its 40×40 bounds, not drawn at its own 2×2 size.
            Assert.Equal(Color.Blue.ToArgb(), bmp.GetPixel(40, 40).ToArgb())
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(70, 70).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub NewTextOpensAnInlineEditorAndTheNextClickCommitsItWithUndo()
        Using f As New Form()
            Dim c As New TestCanvas()
            f.Controls.Add(c)
            ' A shown form gives the canvas a window, so the inline TextBox editor can be added as
            ' its child control.
            f.Show()
            Application.DoEvents()
            c.Temporary_TextObject.TextValue = c.DefaultNewText
            c.GhostType = DesignerCanvas.GhostMode.Text
            c.Click(50, 50)
            Dim txt As TextObject = Assert.IsType(Of TextObject)(Assert.Single(c.Objects))
            Dim box As TextBox = Assert.Single(c.Controls.OfType(Of TextBox)())
            box.Text = "Hello"

            ' A click elsewhere is expected to commit the edit and remove the editor, and the
            ' commit is one undo step.
            c.Click(300, 300)
            Assert.Equal("Hello", txt.TextValue)
            Assert.Empty(c.Controls.OfType(Of TextBox)())
            c.UndoManager.Undo()
            Assert.Equal("", txt.TextValue)
        End Using
    End Sub

    <Fact>
    Public Sub SelectedObjectDrawsEightHandlesButNotInAMultiSelection()
        Dim r As RectangleObject = Rect(50, 50, 100, 60)
        ' These are the four corners and four edge midpoints of the rectangle from (50, 50) to
        ' (150, 110).
        Dim handlePoints() As Point = {New Point(50, 50), New Point(100, 50), New Point(150, 50), New Point(150, 80),
                                  New Point(150, 110), New Point(100, 110), New Point(50, 110), New Point(50, 80)}
        For Each multi As Boolean In {False, True}
            Using bmp As New Bitmap(200, 200), g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.Red)
                r.Draw(g, 1, True, multi)
                For Each p As Point In handlePoints
                    ' The pixel one step inside each handle is white only when the handles are
                    ' drawn. The red background shows there in a multi-selection.
                    Assert.Equal(Not multi, bmp.GetPixel(p.X + 1, p.Y + 1).ToArgb() = Color.White.ToArgb())
                Next
            End Using
        Next
    End Sub

#End Region

#Region " Selection, move and resize "

    <Fact>
    Public Sub ClickSelectsTheTopmostObjectUnderItAndABandSelectsAllItTouches()
        Dim c As New TestCanvas()
        Dim r As RectangleObject = Rect(0, 0, 100, 100)
        Dim e As New EllipseObject() With {.Location = New PointF(50, 50), .Size = New SizeF(100, 100)}
        c.Objects.AddRange({r, e})

        ' (90, 90) lies in both objects. The ellipse is later in the list, so it is on top and is
        ' picked.
        c.Click(90, 90)
        Assert.Same(e, Assert.Single(c.SelectedObjects))
        ' Inside the ellipse's bounds, but outside the ellipse itself.
        c.Click(60, 60)
        Assert.Same(r, Assert.Single(c.SelectedObjects))
        c.Click(300, 300)
        Assert.Empty(c.SelectedObjects)

        ' The band from x 20 to 200 and y 5 to 120 contains neither object fully. Both are still
        ' selected because the band touches them.
        c.Drag(200, 5, 20, 120)
        Assert.Equal(2, c.SelectedObjects.Count)
    End Sub

    <Fact>
    Public Sub DraggingMovesTheObjectAndUndoRedoTakeItBackAndForth()
        Dim c As New TestCanvas()
        Dim r As RectangleObject = Rect(10, 10, 40, 20)
        c.Objects.Add(r)
        ' The drag starts inside r and moves by (50, 25), taking r from (10, 10) to (60, 35).
        c.Drag(20, 20, 70, 45)
        Assert.Equal(New PointF(60, 35), r.Location)

        c.UndoManager.Undo()
        Assert.Equal(New PointF(10, 10), r.Location)
        c.UndoManager.Redo()
        Assert.Equal(New PointF(60, 35), r.Location)

        ' With snapping on, the target snaps to the 5 mm grid.
        c.SnapEnabled_Move = True
        ' Without snapping, the move by (30, 0) would give (90, 35). With snapping, each
        ' coordinate is expected on a whole grid step, at 5 and 2 steps, within 3 decimals.
        c.Drag(70, 40, 100, 40)
        Dim gridStep As Single = 5 * c.mmToPixels
        Assert.Equal(5 * gridStep, r.Location.X, 3)
        Assert.Equal(2 * gridStep, r.Location.Y, 3)
    End Sub

    <Fact>
    Public Sub ALockedObjectIsNotDragged()
        Dim c As New TestCanvas()
        Dim r As RectangleObject = Rect(10, 10, 40, 20)
        r.Locked = True
        c.Objects.Add(r)
        c.Drag(20, 20, 70, 45)
        Assert.Equal(New PointF(10, 10), r.Location)
    End Sub

    <Fact>
    Public Sub DraggingTheBottomRightHandleResizesAndUndoRestoresTheSize()
        Dim c As New TestCanvas()
        Dim r As RectangleObject = Rect(10, 10, 40, 20)
        c.Objects.Add(r)
        ' A first click selects r so its handles exist. The bottom-right handle is at (10+40,
        ' 10+20) = (50, 30).
        c.Click(30, 20)
        c.Drag(50, 30, 90, 60)
        Assert.Equal(New PointF(10, 10), r.Location)
        ' Moving that handle by (40, 30) grows the size to (80, 50) and keeps the location.
        Assert.Equal(New SizeF(80, 50), r.Size)

        c.UndoManager.Undo()
        Assert.Equal(New SizeF(40, 20), r.Size)
    End Sub

    <Fact>
    Public Sub DraggingARadiusHandleInwardGrowsTheRadius()
        Dim c As New TestCanvas()
        Dim r As New RoundedRectangleObject() With {.Location = New PointF(10, 10), .Size = New SizeF(100, 60), .CornerRadius = 10}
        c.Objects.Add(r)
        c.Click(60, 40)
        ' The bottom-left handle sits at (20, 60); inward is right and up.
        c.Drag(20, 60, 25, 55)
        ' The drag moves the handle 5 units inward on each axis, so the radius grows from 10 to
        ' 15.
        Assert.Equal(15.0F, r.CornerRadius)
    End Sub

    <Fact>
    Public Sub DraggingALineEndMovesOnlyThatEnd()
        Dim c As New TestCanvas()
        Dim line As New LineObject() With {.StartPoint = New PointF(10, 10), .EndPoint = New PointF(100, 10)}
        c.Objects.Add(line)
        ' A click 1 unit off the line selects it. Then a drag from its end point moves that end
        ' alone.
        c.Click(55, 11)
        c.Drag(100, 10, 100, 60)
        Assert.Equal(New PointF(10, 10), line.StartPoint)
        Assert.Equal(New PointF(100, 60), line.EndPoint)
    End Sub

#End Region

#Region " Align, distribute, z-order, group "

    <Fact>
    Public Sub AlignLeftMovesToTheLeftmostEdgeAndUndoRestores()
        Dim c As New TestCanvas()
        Dim a As RectangleObject = Rect(10, 10, 20, 20)
        Dim b As RectangleObject = Rect(50, 40, 30, 10)
        c.Objects.AddRange({a, b})
        c.SelectedObjects.AddRange({a, b})
        c.AlignSelectedWithUndo("Left")
        ' The leftmost edge is a's x of 10, so b moves to x 10 and keeps its y.
        Assert.Equal(New PointF(10, 40), b.Location)
        Assert.Equal(New PointF(10, 10), a.Location)

        c.UndoManager.Undo()
        Assert.Equal(New PointF(50, 40), b.Location)
    End Sub

    <Fact>
    Public Sub DistributeSpacesThreeObjectsEvenlyAndUndoRestores()
        Dim c As New TestCanvas()
        Dim a As RectangleObject = Rect(0, 0, 10, 10)
        Dim b As RectangleObject = Rect(30, 5, 20, 10)
        Dim d As RectangleObject = Rect(90, 0, 10, 10)
        c.Objects.AddRange({a, b, d})
        ' The selection is given out of order. The result shows that distribution goes by
        ' position, not by selection order.
        c.SelectedObjects.AddRange({d, b, a})
        c.DistributeSelected(Distribution.Horizontal)
        Assert.Equal(New PointF(0, 0), a.Location)
        ' The outer objects stay put. The free span from 10 to 90 is 80, and b's width of 20
        ' leaves 60, split into two gaps of 30, so b moves to 10 + 30 = 40.
        Assert.Equal(New PointF(40, 5), b.Location)
        Assert.Equal(New PointF(90, 0), d.Location)

        c.UndoManager.Undo()
        Assert.Equal(New PointF(30, 5), b.Location)
    End Sub

    <Fact>
    Public Sub ZOrderChangesAreUndoable()
        Dim c As New TestCanvas()
        Dim a As RectangleObject = Rect(0, 0, 10, 10)
        Dim b As RectangleObject = Rect(0, 0, 10, 10)
        Dim d As RectangleObject = Rect(0, 0, 10, 10)
        c.Objects.AddRange({a, b, d})

        c.SelectedObjects.Add(a)
        c.BringSelectedToFrontWithUndo()
        Assert.Equal({b, d, a}, c.Objects.ToArray())
        c.UndoManager.Undo()
        Assert.Equal({a, b, d}, c.Objects.ToArray())

        c.SelectedObjects.Clear()
        c.SelectedObjects.Add(d)
        c.SendBackwardSelectedWithUndo()
        ' Trace for d: sending it backward gives {a, d, b}, sending it to the back gives {d, a,
        ' b}, and bringing it forward gives {a, d, b}. Two undos go back through {d, a, b} to {a,
        ' d, b}.
        Assert.Equal({a, d, b}, c.Objects.ToArray())
        c.SendSelectedToBackWithUndo()
        Assert.Equal({d, a, b}, c.Objects.ToArray())
        c.BringSelectedForwardWithUndo()
        Assert.Equal({a, d, b}, c.Objects.ToArray())
        c.UndoManager.Undo()
        c.UndoManager.Undo()
        Assert.Equal({a, d, b}, c.Objects.ToArray())
    End Sub

    <Fact>
    Public Sub GroupMovesItsChildrenTogetherAndUngroupAndUndoRestoreThem()
        Dim c As New TestCanvas()
        Dim a As RectangleObject = Rect(10, 10, 20, 20)
        Dim b As RectangleObject = Rect(50, 10, 20, 20)
        c.Objects.AddRange({a, b})

        ' Grouping runs through the undo manager. Undo gives the two objects back, and redo makes
        ' a single group that keeps their order and is selected.
        c.UndoManager.ExecuteAction(New GroupAction(c, New List(Of DesignerObject)({a, b})))
        c.UndoManager.Undo()
        Assert.Equal({a, b}, c.Objects.ToArray())
        c.UndoManager.Redo()
        Dim group As DesignerGroup = Assert.IsType(Of DesignerGroup)(Assert.Single(c.Objects))
        Assert.Equal({a, b}, group.Children.ToArray())
        Assert.Same(group, Assert.Single(c.SelectedObjects))

        ' The drag starts inside a, moves the whole group by (10, 10), and shifts both children.
        c.Drag(15, 15, 25, 25)
        Assert.Equal(New PointF(20, 20), a.Location)
        Assert.Equal(New PointF(60, 20), b.Location)

        ' Ungrouping puts the children back in their old order, and undoing it brings back the
        ' same group.
        c.UndoManager.ExecuteAction(New UngroupAction(c, group))
        Assert.Equal({a, b}, c.Objects.ToArray())
        c.UndoManager.Undo()
        Assert.Same(group, Assert.Single(c.Objects))
    End Sub

#End Region

#Region " Paste and zoom "

    <Fact>
    Public Sub PasteAddsClonesAtTheClickAndReportsEachCloneWithItsSource()
        Dim c As New TestCanvas()
        Dim t1 As RectangleObject = Rect(0, 0, 40, 20)
        Dim t2 As New EllipseObject() With {.Location = New PointF(50, 10), .Size = New SizeF(20, 20)}
        Dim reported As New List(Of DesignerObject())
        AddHandler c.PasteModePlaced_DesignerObject, Sub(ByRef clone As DesignerObject, ByRef source As DesignerObject) reported.Add({clone, source})
        c.GhostObjects.AddRange({t1, t2})
        ' The actual ghost size of 70×30 spans both templates, from (0, 0) to (70, 30).
        c.GhostSize_ActualObject = New SizeF(70, 30)
        c.GhostModeState = DesignerCanvas.GhostMode.Paste
        c.Click(100, 100)

        Assert.Equal(2, c.Objects.Count)
        Assert.Equal(New PointF(100, 100), c.Objects(0).Location)
        ' Each clone keeps its offset from the first template. t2 at (50, 10) lands at (100+50,
        ' 100+10).
        Assert.Equal(New PointF(150, 110), c.Objects(1).Location)
        Assert.IsType(Of EllipseObject)(c.Objects(1))
        ' The templates themselves are not moved.
        Assert.Equal(New PointF(0, 0), t1.Location)
        Assert.Same(c.Objects(0), reported(0)(0))
        Assert.Same(t1, reported(0)(1))
        Assert.Same(t2, reported(1)(1))
        Assert.Equal(DesignerCanvas.GhostMode.None, c.GhostModeState)

        c.UndoManager.Undo()
        ' A single undo removes one clone only, so each placed clone is its own undo step.
        Assert.Single(c.Objects)
    End Sub

    <Fact>
    Public Sub ZoomResizesTheControlAndTheMouseWorksInUnzoomedUnits()
        Dim c As New TestCanvas()
        Dim reported As Single = 0
        AddHandler c.ZommFactorChanged, Sub(z As Single) reported = z
        Dim width As Integer = c.Width
        ' One ZoomIn step gives a factor of 1.1, and the event reports the new factor.
        c.ZoomIn()
        Assert.Equal(1.1F, c.ZoomFactor, 4)
        Assert.Equal(c.ZoomFactor, reported)
        ' The width is the canvas width in mm, times mmToPixels, times the zoom, converted with
        ' CInt.
        Assert.Equal(CInt(c.CanvasSize.Width * c.mmToPixels * 1.1F), c.Width)
        c.ZoomOut()
        Assert.Equal(1.0F, c.ZoomFactor, 4)
        Assert.Equal(width, c.Width)

        c.ZoomFactor = 2
        c.CurrentTool = DesignerCanvas.ToolModes.DrawRectangle
        c.Drag(100, 60, 300, 160)
        Dim r As DesignerObject = Assert.Single(c.Objects)
        ' At zoom 2 the drag from (100, 60) to (300, 160) in control pixels is halved to (50, 30),
        ' with size (100, 50).
        Assert.Equal(New PointF(50, 30), r.Location)
        Assert.Equal(New SizeF(100, 50), r.Size)
    End Sub

#End Region

End Class
