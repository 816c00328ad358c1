' Defines a group type that nests designer objects, plus the undo and redo actions that a
' DesignerCanvas uses for editing. DesignerGroup holds child objects, computes their combined
' bounds, draws each child and draws eight selection handles around the result. DesignerLayer and
' SerializableSelection are simple holders for object lists. Each remaining class implements
' IUndoAction: it saves state when it is constructed, writes that state back in Undo and reapplies
' the change in Redo, and usually repaints the canvas afterwards. The align, distribute,
' multi-property and font actions read the old values themselves, so they must be built before the
' change is applied.
Imports System.Collections.Generic
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports System.Drawing.Design
Imports System.IO.MemoryStream
Imports System.ComponentModel

''' <summary>
''' Composite designer object whose Location and Size are used only when it has no children;
''' otherwise its extent comes from its children.
''' </summary>
<Serializable> Public Class DesignerGroup
	Inherits DesignerObject

	Private mId As Long
	''' <summary>
	''' Starts False and is set to False in every catch block in this class.
	''' </summary>
	Private mOk As Boolean = False
	''' <summary>
	''' Exposed only through the read-only Version property.
	''' </summary>
	Private mVersion As String = "1.0.0.0"
	Private mKey As String = ""
	Private mName As String = ""
	''' <summary>
	''' Child list. Clone fills a fresh list with cloned children, while Copy's MemberwiseClone
	''' leaves the copy pointing at this same list.
	''' </summary>
	Private mChildren As New List(Of DesignerObject)

	Public Property Id As Long
		Get
			Return mId
		End Get
		Set(value As Long)
			mId = value
		End Set
	End Property
	Public Property OK As Boolean
		Get
			Return mOk
		End Get
		Set(value As Boolean)
			mOk = value
		End Set
	End Property
	Public ReadOnly Property Version As String
		Get
			Return mVersion
		End Get
	End Property
	Public Property Name As String
		Get
			Return mName
		End Get
		Set(value As String)
			mName = value
		End Set
	End Property
	Public Property Key As String
		Get
			Return mKey
		End Get
		Set(value As String)
			mKey = value
		End Set
	End Property
	Public Property Children As List(Of DesignerObject)
		Get
			Return mChildren
		End Get
		Set(value As List(Of DesignerObject))
			mChildren = value
		End Set
	End Property

#Region " Initialization "
	''' <summary>
	''' Returns 0 on success and -1 if localization throws. New ignores the return value.
	''' </summary>
	Private Function Initialize() As Long
		Try

			Call PerformLocalization()

			Initialize = 0

		Catch ex as Exception
			Dim w As Exception = ex

			mOk = False

			w = Nothing

			Initialize = -1

		Finally

		End Try
	End Function
	''' <summary>
	''' Follows the same 0/-1 return convention as Initialize; its body only assigns 0.
	''' </summary>
	Private Function PerformLocalization() As Long
		Try

			PerformLocalization = 0

		Catch ex as Exception
			Dim w As Exception = ex

			mOk = False

			w = Nothing

			PerformLocalization = -1

		Finally

		End Try
	End Function
	''' <summary>
	''' Prefixes the name with "G:", so a group named "Header" shows as "G:Header".
	''' </summary>
	Public Overrides Function ToString() As String
		Return "G:" & mName
	End Function
	''' <summary>
	''' Shallow copy: the result shares the Children list, so adding a child through either object
	''' affects both. On an exception it returns Nothing and clears mOk.
	''' </summary>
	Public Function Copy() As DesignerGroup
		Try
			Return CType(Me.MemberwiseClone(), DesignerGroup)
		Catch ex As Exception
			Dim w As Exception = ex

			mOk = False

			w = Nothing

			Copy = Nothing

		Finally

		End Try
	End Function
	''' <summary>
	''' Debug.Print is compiled only into DEBUG builds, so release builds produce no output here.
	''' </summary>
	Private Function PerformDebugReport() As Long
		Try

			Debug.Print("DesignerGroup.vb")

			PerformDebugReport = 0

		Catch ex as Exception
			Dim w As Exception = ex

			mOk = False

			w = Nothing

			PerformDebugReport = -1

		Finally

		End Try
	End Function

#End Region

#Region " Methods "

	''' <summary>
	''' Returns the union of all child rectangles scaled by zoom. For example, children at
	''' (10,10,20,20) and (50,5,10,10) at zoom 2 give minX 20, minY 10, maxX 120 and maxY 60, which
	''' is the rectangle (20,10,100,50). A childless group falls back to its own scaled Location and
	''' Size.
	''' </summary>
	Public Function GetBounds(zoom As Single) As RectangleF
		If Me.Children.Count = 0 Then Return New RectangleF(Me.Location.X * zoom, Me.Location.Y * zoom, Me.Size.Width * zoom, Me.Size.Height * zoom)

		' The sentinels start at the extremes so the first child replaces them; the empty case has
		' already returned above.
		Dim minX As Single = Single.MaxValue
		Dim minY As Single = Single.MaxValue
		Dim maxX As Single = Single.MinValue
		Dim maxY As Single = Single.MinValue

		For Each Child In Me.Children
			Dim r As RectangleF
			If TypeOf Child Is DesignerGroup Then
				' A nested group is measured at zoom 1 because the scaling is applied once, below,
				' for every child alike.
				r = CType(Child, DesignerGroup).GetBounds(1)
			ElseIf TypeOf Child Is LineObject Then
				Dim l As LineObject = CType(Child, LineObject)
				Dim lMinX = Math.Min(l.StartPoint.X, l.EndPoint.X)
				Dim lMinY = Math.Min(l.StartPoint.Y, l.EndPoint.Y)
				Dim lMaxX = Math.Max(l.StartPoint.X, l.EndPoint.X)
				Dim lMaxY = Math.Max(l.StartPoint.Y, l.EndPoint.Y)
				' Line bounds come from the endpoints whatever the drawing direction, so a
				' horizontal line yields a rectangle with zero height.
				r = New RectangleF(lMinX, lMinY, lMaxX - lMinX, lMaxY - lMinY)
			Else
				r = New RectangleF(Child.Location, Child.Size)
			End If

			' Scaling is applied per edge, after the rectangle is built, so nested and plain
			' children end up in the same zoomed space.
			minX = Math.Min(minX, r.Left * zoom)
			minY = Math.Min(minY, r.Top * zoom)
			maxX = Math.Max(maxX, r.Right * zoom)
			maxY = Math.Max(maxY, r.Bottom * zoom)
		Next

		Return New RectangleF(minX, minY, maxX - minX, maxY - minY)
	End Function

	''' <summary>
	''' Deep-clones each child through its own Clone, so moving a child of the new group leaves the
	''' original untouched.
	''' </summary>
	Public Overrides Function Clone() As DesignerObject
		Dim newGroup As New DesignerGroup()
		For Each child In Me.Children
			newGroup.Children.Add(child.Clone())
		Next
		Return newGroup
	End Function

	''' <summary>
	''' The return code from Initialize is discarded, so construction never fails visibly.
	''' </summary>
	Public Sub New()
		Me.Initialize()
	End Sub

	''' <summary>
	''' Each child receives the group's selected flag but always MultiSelection False. The group's
	''' own handles appear only when it is the sole selection, and they surround the union of its
	''' children rather than its own Size.
	''' </summary>
	Public Overrides Sub Draw(g As Graphics, zoom As Single, Optional selected As Boolean = False, Optional MultiSelection As Boolean = False)
		Dim newRect As New RectangleF(Me.Location.X * zoom, Me.Location.Y * zoom, Me.Size.Width * zoom, Me.Size.Height * zoom)

		For Each child In Me.Children
			child.Draw(g, zoom, selected, False)
		Next

		If selected And Not MultiSelection Then DrawSelectionHandles(g, GetBounds(zoom), zoom)
	End Sub

	''' <summary>
	''' Places one handle at each corner and one at each edge midpoint. Every handle is a 6-unit
	''' square centred on its point: a point at (100,50) gives a square from (97,47) with side 6,
	''' filled blue and outlined in black.
	''' </summary>
	Public Overrides Sub DrawSelectionHandles(g As Graphics, bounds As RectangleF, zoom As Single)

		Dim handleSize As Single = 6 ' Velikost Ročice

		Dim [handles](7) As PointF

		' Obliki Ročic
		[handles](0) = New PointF(bounds.Left, bounds.Top) ' Gornji levi
		[handles](1) = New PointF(bounds.Left + bounds.Width / 2, bounds.Top) ' Gornji srednji
		[handles](2) = New PointF(bounds.Right, bounds.Top) ' Gornji desni
		[handles](3) = New PointF(bounds.Right, bounds.Top + bounds.Height / 2) ' Desni srednji
		[handles](4) = New PointF(bounds.Right, bounds.Bottom) ' Spodnji desni
		[handles](5) = New PointF(bounds.Left + bounds.Width / 2, bounds.Bottom) ' Spodnji srednji
		[handles](6) = New PointF(bounds.Left, bounds.Bottom) ' Spodnji levi
		[handles](7) = New PointF(bounds.Left, bounds.Top + bounds.Height / 2) ' Levi srednji

		' Using disposes the brush and pen once all eight handles are drawn.
		Using brush As New SolidBrush(Color.Blue), pen As New Pen(Color.Black)
			For Each pt In [handles]
				g.FillRectangle(brush, pt.X - handleSize / 2, pt.Y - handleSize / 2, handleSize, handleSize)
				g.DrawRectangle(pen, pt.X - handleSize / 2, pt.Y - handleSize / 2, handleSize, handleSize)
			Next
		End Using
	End Sub
#End Region

End Class




''' <summary>
''' Holds one layer's objects together with its Visible and Locked flags; new layers start visible
''' and unlocked.
''' </summary>
Public Class DesignerLayer
	Public Property LayerType As DesignerCanvas.DesignerLayerType
	Public Property Objects As New List(Of DesignerObject)
	Public Property Visible As Boolean = True
	Public Property Locked As Boolean = False

	Public Sub New(t As DesignerCanvas.DesignerLayerType)
		Me.LayerType = t
	End Sub
End Class

''' <summary>
''' Serializable container to hold selected designer objects for copy-paste.
''' </summary>
<Serializable>
Public Class SerializableSelection
	''' <summary>
	''' Has no initializer, so it stays Nothing until a caller assigns a list.
	''' </summary>
	Public Property Objects As List(Of DesignerObject)
End Class

''' <summary>
''' Undo/Redo action for adding a new DesignerObject to the canvas.
''' </summary>
Public Class AddObjectAction
	Implements IUndoAction

	''' <summary>
	''' The constructor does not add the object; the caller adds it the first time. Undo removes it,
	''' and Redo appends it to the end of Objects, which puts it last in the list order.
	''' </summary>
	Private canvas As DesignerCanvas
	Private obj As DesignerObject

	Public Sub New(canvas As DesignerCanvas, obj As DesignerObject)
		Me.canvas = canvas
		Me.obj = obj
	End Sub

	Public Sub Undo() Implements IUndoAction.Undo
		canvas.Objects.Remove(obj)
		canvas.Invalidate()
	End Sub

	Public Sub Redo() Implements IUndoAction.Redo
		canvas.Objects.Add(obj)
		canvas.Invalidate()
	End Sub
End Class

''' <summary>
''' Undoable action for aligning selected objects.
''' </summary>
<Serializable>
Public Class AlignObjectsAction
	Implements IUndoAction

	Private canvas As DesignerCanvas
	Private originalLocations As New Dictionary(Of DesignerObject, PointF)
	Private alignment As String

	''' <summary>
	''' Saves the current location of each object, recording a group's children instead of the group
	''' itself. Because the dictionary indexer is used, an object listed twice keeps its last value
	''' rather than throwing.
	''' </summary>
	Public Sub New(c As DesignerCanvas, objs As List(Of DesignerObject), align As String)
		canvas = c
		alignment = align
		For Each obj In objs
			If TypeOf obj Is DesignerGroup Then
				For Each child In CType(obj, DesignerGroup).Children
					originalLocations(child) = child.Location
				Next
			Else
				originalLocations(obj) = obj.Location
			End If
		Next
	End Sub

	''' <summary>
	''' Runs the stored alignment again through the canvas; which objects move is decided by
	''' AlignSelected.
	''' </summary>
	Public Sub Redo() Implements IUndoAction.Redo
		canvas.AlignSelected(alignment)
	End Sub

	''' <summary>
	''' Writes back only the locations saved by the constructor, then repaints.
	''' </summary>
	Public Sub Undo() Implements IUndoAction.Undo
		For Each kvp In originalLocations
			kvp.Key.Location = kvp.Value
		Next
		canvas.Invalidate()
	End Sub
End Class

''' <summary>
''' Undoable action for distributing selected objects.
''' </summary>
Public Class DistributeObjectsAction
	Implements IUndoAction

	Private canvas As DesignerCanvas
	Private objects As List(Of DesignerObject)
	Private oldLocations As Dictionary(Of DesignerObject, PointF)
	Private newLocations As Dictionary(Of DesignerObject, PointF)
	Private distType As Distribution

	''' <summary>
	''' Copies the list so later edits to the caller's list have no effect here. ToDictionary throws
	''' if the same object appears twice.
	''' </summary>
	Public Sub New(c As DesignerCanvas, objs As List(Of DesignerObject), dType As Distribution)
		canvas = c
		objects = New List(Of DesignerObject)(objs)
		distType = dType
		oldLocations = objects.ToDictionary(Function(o) o, Function(o) o.Location)
		newLocations = New Dictionary(Of DesignerObject, PointF)
	End Sub

	''' <summary>
	''' Positions are recomputed from the current locations each time. Horizontally, objects of
	''' width 10 at x 0, 15 and 90 span 100 units and together take 30 of them, so gap = 70/2 = 35
	''' and the new x values are 0, 45 and 90. An empty list makes Min throw.
	''' </summary>
	Public Sub Redo() Implements IUndoAction.Redo
		newLocations.Clear()

		If distType = Distribution.Horizontal Then
			Dim minX = objects.Min(Function(o) o.Location.X)
			Dim maxX = objects.Max(Function(o) o.Location.X + o.Size.Width)
			Dim totalWidth = maxX - minX
			Dim totalObjectsWidth = objects.Sum(Function(o) o.Size.Width)
			' With one object the gap is 0, so it stays where it is. Overlapping objects give a
			' negative gap and are packed tighter.
			Dim gap = If(objects.Count > 1, (totalWidth - totalObjectsWidth) / (objects.Count - 1), 0)
			Dim currentX = minX
			For Each obj In objects.OrderBy(Function(o) o.Location.X)
				newLocations(obj) = New PointF(currentX, obj.Location.Y)
				currentX += obj.Size.Width + gap
			Next
		ElseIf distType = Distribution.Vertical Then
			Dim minY = objects.Min(Function(o) o.Location.Y)
			Dim maxY = objects.Max(Function(o) o.Location.Y + o.Size.Height)
			Dim totalHeight = maxY - minY
			Dim totalObjectsHeight = objects.Sum(Function(o) o.Size.Height)
			Dim gap = If(objects.Count > 1, (totalHeight - totalObjectsHeight) / (objects.Count - 1), 0)
			Dim currentY = minY
			For Each obj In objects.OrderBy(Function(o) o.Location.Y)
				newLocations(obj) = New PointF(obj.Location.X, currentY)
				currentY += obj.Size.Height + gap
			Next
		End If

		' When move snapping is on, every computed position passes through canvas.Snap before it
		' is assigned.
		If Not IsNothing(canvas) Then
			If canvas.SnapEnabled_Move Then
				For Each kvp In newLocations
					kvp.Key.Location = canvas.Snap(kvp.Value, Nothing)
				Next
			Else
				For Each kvp In newLocations
					kvp.Key.Location = kvp.Value
				Next
			End If
		End If

		canvas.Invalidate()
	End Sub

	''' <summary>
	''' Restores the locations captured at construction, so it undoes every Redo that has run since.
	''' </summary>
	Public Sub Undo() Implements IUndoAction.Undo
		For Each kvp In oldLocations
			kvp.Key.Location = kvp.Value
		Next
		canvas.Invalidate()
	End Sub
End Class

#Region "Multi Property Undo Commands"
''' <summary>
''' Sets one property by reflection. The old and new values are stored exactly as the caller passes
''' them.
''' </summary>
<Serializable>
Public Class PropertyChangeAction
       Implements IUndoAction

       Private ReadOnly m_obj As DesignerObject
       Private ReadOnly m_property As Reflection.PropertyInfo
       Private ReadOnly m_oldValue As Object
       Private ReadOnly m_newValue As Object

       Public Sub New(obj As DesignerObject, prop As reflection.PropertyInfo, oldValue As Object, newValue As Object)
           m_obj = obj
           m_property = prop
           m_oldValue = oldValue
           m_newValue = newValue
       End Sub

       Public Sub Undo() Implements IUndoAction.Undo
           m_property.SetValue(m_obj, m_oldValue)
       End Sub

       Public Sub Redo() Implements IUndoAction.Redo
           m_property.SetValue(m_obj, m_newValue)
       End Sub
   End Class


   <Serializable>
Public Class MultiPropertyChangeUndoCommand
       Implements IUndoAction

       Private ReadOnly m_objects As List(Of DesignerObject)
       Private ReadOnly m_properties As List(Of Reflection.PropertyInfo)
       Private ReadOnly m_oldValues As List(Of Object)
       Private ReadOnly m_newValues As List(Of Object)

       ''' <summary>
       ''' Looks up the property on each object's runtime type and keeps parallel lists by index. An
       ''' object without that property gets Nothing in all three lists, which keeps the indices
       ''' aligned and makes Undo and Redo skip it.
       ''' </summary>
       Public Sub New(objects As List(Of DesignerObject), propertyName As String, newValue As Object)
           m_objects = New List(Of DesignerObject)(objects)
           m_properties = New List(Of reflection.PropertyInfo)()
           m_oldValues = New List(Of Object)()
           m_newValues = New List(Of Object)()

           For Each obj In objects
               Dim prop = obj.GetType().GetProperty(propertyName)
               If prop IsNot Nothing Then
                   m_properties.Add(prop)
                   m_oldValues.Add(prop.GetValue(obj))
                   ' Every object receives the same newValue instance.
                   m_newValues.Add(newValue)
               Else
                   m_properties.Add(Nothing)
                   m_oldValues.Add(Nothing)
                   m_newValues.Add(Nothing)
               End If
           Next
       End Sub

       Public Sub Undo() Implements IUndoAction.Undo
           For i As Integer = 0 To m_objects.Count - 1
               If m_properties(i) IsNot Nothing Then
                   m_properties(i).SetValue(m_objects(i), m_oldValues(i))

               End If
           Next
       End Sub

       Public Sub Redo() Implements IUndoAction.Redo
           For i As Integer = 0 To m_objects.Count - 1
               If m_properties(i) IsNot Nothing Then
                   m_properties(i).SetValue(m_objects(i), m_newValues(i))
               End If
           Next
       End Sub
   End Class

<Serializable>
Public Class MultiFontChangeUndoCommand
	Implements IUndoAction

	Private ReadOnly m_objects As List(Of TextObject)
	Private ReadOnly m_oldFonts As List(Of Font)
	Private ReadOnly m_newFonts As List(Of Font)
	Private ReadOnly m_oldSizes As List(Of SizeF)
	Private ReadOnly m_newSizes As List(Of SizeF)

	''' <summary>
	''' Records each text object's current Font and Size; Undo and Redo assign only Font.
	''' </summary>
	Public Sub New(objects As List(Of TextObject), newFont As Font)
		m_objects = New List(Of TextObject)(objects)
		m_oldFonts = New List(Of Font)()
		m_newFonts = New List(Of Font)()
		m_oldSizes = New List(Of SizeF)()
		m_newSizes = New List(Of SizeF)()

		For Each obj In objects
			m_oldFonts.Add(obj.Font)
			m_newFonts.Add(newFont)
			m_oldSizes.Add(obj.Size)
		Next
	End Sub

	Public Sub Undo() Implements IUndoAction.Undo
		For i As Integer = 0 To m_objects.Count - 1
			m_objects(i).Font = m_oldFonts(i)
		Next
	End Sub

	Public Sub Redo() Implements IUndoAction.Redo
		For i As Integer = 0 To m_objects.Count - 1
			m_objects(i).Font = m_newFonts(i)
		Next
	End Sub
End Class
#End Region

''' <summary>
''' Neither Undo nor Redo repaints, so the caller has to invalidate the canvas afterwards.
''' </summary>
Public Class MoveUndoCommand
	Implements IUndoAction

	' Just store object → PointF
	Private ReadOnly beforeState As New Dictionary(Of DesignerObject, PointF)
	Private ReadOnly afterState As New Dictionary(Of DesignerObject, PointF)

	Public Sub New(beforeState As Dictionary(Of DesignerObject, PointF),
                  afterState As Dictionary(Of DesignerObject, PointF))
		' The constructor stores the caller's dictionaries themselves in place of the initialized
		' ones, so the caller must not change them afterwards.
		Me.beforeState = beforeState
		Me.afterState = afterState
	End Sub

	Public Sub Undo() Implements IUndoAction.Undo
		For Each kvp In beforeState
			kvp.Key.Location = kvp.Value
		Next
	End Sub

	Public Sub Redo() Implements IUndoAction.Redo
		For Each kvp In afterState
			kvp.Key.Location = kvp.Value
		Next
	End Sub
End Class

''' <summary>
''' Undoable action for grouping objects.
''' </summary>
Public Class GroupAction
	Implements IUndoAction

	Private Canvas As DesignerCanvas
	Private Group As DesignerGroup
	Private ObjectsToGroup As List(Of DesignerObject)

	''' <summary>
	''' Creates one DesignerGroup that every Redo reuses, so undo followed by redo restores the same
	''' group instance.
	''' </summary>
	Public Sub New(canvas As DesignerCanvas, objectsToGroup As List(Of DesignerObject))
		Me.Canvas = canvas
		Me.ObjectsToGroup = New List(Of DesignerObject)(objectsToGroup)
		Me.Group = New DesignerGroup()
	End Sub

	Public Sub Undo() Implements IUndoAction.Undo
		Canvas.Objects.Remove(Group)
		' The ungrouped objects are appended to the end of Objects and become the new selection.
		Canvas.Objects.AddRange(ObjectsToGroup)
		Canvas.SelectedObjects.Clear()
		Canvas.SelectedObjects.AddRange(ObjectsToGroup)
		Canvas.Invalidate()
	End Sub

	Public Sub Redo() Implements IUndoAction.Redo
		For Each obj In ObjectsToGroup
			Canvas.Objects.Remove(obj)
		Next
		' Clearing first keeps a redo after an undo from adding the children twice.
		Group.Children.Clear()
		Group.Children.AddRange(ObjectsToGroup)
		Canvas.Objects.Add(Group)
		Canvas.SelectedObjects.Clear()
		Canvas.SelectedObjects.Add(Group)
		Canvas.Invalidate()
	End Sub
End Class

''' <summary>
''' Undoable action for reordering objects (z-order).
''' </summary>
Public Class ReorderObjectsAction
	Implements IUndoAction

	Private ReadOnly canvas As DesignerCanvas
	Private ReadOnly oldOrder As List(Of DesignerObject)
	Private ReadOnly newOrder As List(Of DesignerObject)

	''' <summary>
	''' Undo and Redo replace the whole contents of canvas.Objects. Neither list may be
	''' canvas.Objects itself, because Clear would empty it before AddRange copies from it.
	''' </summary>
	Public Sub New(c As DesignerCanvas, before As List(Of DesignerObject), after As List(Of DesignerObject))
		canvas = c
		oldOrder = before
		newOrder = after
	End Sub

	Public Sub Undo() Implements IUndoAction.Undo
		canvas.Objects.Clear()
		canvas.Objects.AddRange(oldOrder)
		canvas.Invalidate()
	End Sub

	Public Sub Redo() Implements IUndoAction.Redo
		canvas.Objects.Clear()
		canvas.Objects.AddRange(newOrder)
		canvas.Invalidate()
	End Sub
End Class
