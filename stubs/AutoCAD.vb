' Stand-in for AutoCAD's COM interop (Autodesk.AutoCAD.Interop and .Common): AutoCAD cannot
' run here. It draws nothing: every entity added to ModelSpace is kept in a list, so that what
' the program draws can be read back.
Imports System.Runtime.InteropServices
Imports Autodesk.AutoCAD.Interop.Common

Namespace Autodesk.AutoCAD.Interop.Common
    Public Enum AcColor
        acRed = 1
        acYellow = 2
        acGreen = 3
        acCyan = 4
        acBlue = 5
        acMagenta = 6
        acWhite = 7
    End Enum
End Namespace

Namespace Autodesk.AutoCAD.Interop
    <ProgId("AutoCAD.Application")>
    Public Class AcadApplication
        ''' <summary>
        ''' Visible only holds its value here; AutoCAD shows or hides its window.
        ''' </summary>
        Public Property Visible As Boolean
        Public ReadOnly Property ActiveDocument As New AcadDocument

        ''' <summary>
        ''' ZoomAll does nothing here, while AutoCAD zooms the view to the drawing's extents.
        ''' </summary>
        Public Sub ZoomAll()
        End Sub
    End Class

    Public Class AcadDocument
        Public ReadOnly Property Layers As New AcadLayers
        Public ReadOnly Property ModelSpace As New AcadModelSpace
    End Class

    Public Class AcadLayer
        Public Property Name As String
        Public Property color As AcColor = AcColor.acWhite
    End Class

    Public Class AcadLayers
        Public ReadOnly Items As New List(Of AcadLayer)

        ''' <summary>Returns the layer of that name, made on first use.</summary>
        Public Function Add(ByVal Name As String) As AcadLayer
            Dim layer As AcadLayer = Items.Find(Function(l) l.Name = Name)
            If layer Is Nothing Then
                layer = New AcadLayer With {.Name = Name}
                Items.Add(layer)
            End If
            Return layer
        End Function
    End Class

    ''' <summary>One drawn entity: its kind (Line, Arc, Spline, Text, Point, Polyline) and data.</summary>
    Public Class AcadEntity
        Public Property Kind As String
        Public Property Points As Double()
        Public Property Text As String
        Public Property Height As Double
        Public Property Radius As Double
        Public Property StartAngle As Double
        Public Property EndAngle As Double
        Public Property Layer As String = "0"
        Public Property color As AcColor = AcColor.acWhite

        ''' <summary>
        ''' Update does nothing here; in AutoCAD it redraws the entity.
        ''' </summary>
        Public Sub Update()
        End Sub
    End Class

    Public Class AcadModelSpace
        Public ReadOnly Items As New List(Of AcadEntity)

        Private Function Keep(ByVal kind As String, ByVal ParamArray points As Double()()) As AcadEntity
            Dim all As New List(Of Double)
            For Each p As Double() In points
                all.AddRange(p)
            Next
            Dim entity As New AcadEntity With {.Kind = kind, .Points = all.ToArray()}
            Items.Add(entity)
            Return entity
        End Function

        Public Function AddLine(ByVal StartPoint As Double(), ByVal EndPoint As Double()) As AcadEntity
            Return Keep("Line", StartPoint, EndPoint)
        End Function

        Public Function AddArc(ByVal Center As Double(), ByVal Radius As Double, ByVal StartAngle As Double, ByVal EndAngle As Double) As AcadEntity
            Dim entity As AcadEntity = Keep("Arc", Center)
            entity.Radius = Radius : entity.StartAngle = StartAngle : entity.EndAngle = EndAngle
            Return entity
        End Function

        ''' <summary>
        ''' The start and end tangents are ignored here, while AutoCAD shapes the spline's ends with
        ''' them.
        ''' </summary>
        Public Function AddSpline(ByVal PointsArray As Double(), ByVal StartTangent As Double(), ByVal EndTangent As Double()) As AcadEntity
            Return Keep("Spline", PointsArray)
        End Function

        Public Function AddText(ByVal TextString As String, ByVal InsertionPoint As Double(), ByVal Height As Double) As AcadEntity
            Dim entity As AcadEntity = Keep("Text", InsertionPoint)
            entity.Text = TextString : entity.Height = Height
            Return entity
        End Function

        Public Function AddPoint(ByVal Point As Double()) As AcadEntity
            Return Keep("Point", Point)
        End Function

        ''' <summary>VerticesList holds x, y pairs.</summary>
        Public Function AddLightWeightPolyline(ByVal VerticesList As Double()) As AcadEntity
            Return Keep("Polyline", VerticesList)
        End Function
    End Class
End Namespace
