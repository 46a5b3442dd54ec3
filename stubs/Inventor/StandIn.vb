' A plain stand-in for Inventor, the CAD program that Form1 drives, for machines that don't have
' it. It is not Inventor: it models no geometry and renders nothing. It implements the members
' that the project calls, starts with one part document open and active, and prints one line for
' each thing it is asked to build, so that a run's result is read from standard output.
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports Inventor

Namespace InventorStandIn

    <ProgId("Inventor.Application")> _
    Public Class StandInApplication
        Implements Inventor.Application, Documents, TransientGeometry, View, UserInterfaceManager

        Private ReadOnly _part As New StandInPart()

        Friend Shared Sub Print(ByVal format As String, ByVal ParamArray values() As Object)
            Console.WriteLine(String.Format(CultureInfo.InvariantCulture, format, values))
        End Sub

        Public ReadOnly Property Documents() As Documents Implements Inventor.Application.Documents
            Get
                Return Me
            End Get
        End Property

        ' The one document that is open.
        Public ReadOnly Property Count() As Integer Implements Documents.Count
            Get
                Return 1
            End Get
        End Property

        Public ReadOnly Property ActiveDocument() As Document Implements Inventor.Application.ActiveDocument
            Get
                Return _part
            End Get
        End Property

        Public Property Visible() As Boolean Implements Inventor.Application.Visible

        Public Sub Quit() Implements Inventor.Application.Quit
            ' Only prints a line here, whereas Inventor's Quit closes the Inventor application.
            Print("Quit")
        End Sub

        Public ReadOnly Property TransientGeometry() As TransientGeometry Implements Inventor.Application.TransientGeometry
            Get
                Return Me
            End Get
        End Property

        Public Function CreatePoint2d(Optional ByVal XCoord As Double = 0, Optional ByVal YCoord As Double = 0) As Point2d Implements TransientGeometry.CreatePoint2d
            Return New StandInPoint2d() With {.Coords = {XCoord, YCoord}}
        End Function

        Public ReadOnly Property ActiveView() As View Implements Inventor.Application.ActiveView
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Type() As ObjectTypeEnum Implements View.Type
            Get
                ' Throws in this stub, whereas Inventor returns the object's type value.
                Throw New NotImplementedException()
            End Get
        End Property

        ''' <summary>
        ''' Empty in this stub, whereas Inventor's View.Update redraws the view.
        ''' </summary>
        Public Sub Update() Implements View.Update
        End Sub

        ''' <summary>
        ''' Empty in this stub, whereas Inventor's View.Fit zooms the view to show the whole model.
        ''' </summary>
        Public Sub Fit(Optional ByVal DoUpdate As Boolean = True) Implements View.Fit
        End Sub

        Public Property ScreenUpdating() As Boolean Implements Inventor.Application.ScreenUpdating

        Public ReadOnly Property UserInterfaceManager() As UserInterfaceManager Implements Inventor.Application.UserInterfaceManager
            Get
                Return Me
            End Get
        End Property

        Public Property UserInteractionDisabled() As Boolean Implements UserInterfaceManager.UserInteractionDisabled
    End Class

    Public Class StandInPoint2d
        Implements Point2d

        Public Coords() As Double

        Public Sub GetPointData(ByRef Coords() As Double) Implements Point2d.GetPointData
            Coords = Me.Coords
        End Sub
    End Class

    ' The part document, with the one sketch, extrusion and face that Form1 works on.
    Public Class StandInPart
        Implements Document, PartDocument, PartComponentDefinition, PartFeatures, WorkPlanes, WorkPlane, _
            PlanarSketches, PlanarSketch, SketchLines, Profiles, ExtrudeFeatures, ExtrudeDefinition, ExtrudeFeature, _
            Faces, Face, HoleFeatures

        Public ReadOnly Property DocumentType() As DocumentTypeEnum Implements Document.DocumentType
            Get
                Return DocumentTypeEnum.kPartDocumentObject
            End Get
        End Property

        Public ReadOnly Property Type() As ObjectTypeEnum Implements PartDocument.Type, PlanarSketch.Type
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public ReadOnly Property ComponentDefinition() As PartComponentDefinition Implements PartDocument.ComponentDefinition
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Features() As PartFeatures Implements PartComponentDefinition.Features
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property WorkPlanes() As WorkPlanes Implements PartComponentDefinition.WorkPlanes
            Get
                Return Me
            End Get
        End Property

        ''' <summary>
        ''' The index is ignored and every work plane is this same object, unlike Inventor, which
        ''' returns the plane at that index.
        ''' </summary>
        Public ReadOnly Property WorkPlane(ByVal Index As Object) As WorkPlane Implements WorkPlanes.Item
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Sketches() As PlanarSketches Implements PartComponentDefinition.Sketches
            Get
                Return Me
            End Get
        End Property

        Public Function AddSketch(ByVal PlanarEntity As Object, Optional ByVal UseFaceEdges As Boolean = False) As PlanarSketch Implements PlanarSketches.Add
            Return Me
        End Function

        Public ReadOnly Property SketchLines() As SketchLines Implements PlanarSketch.SketchLines
            Get
                Return Me
            End Get
        End Property

        Public Function AddAsTwoPointRectangle(ByVal CornerPointOne As Object, ByVal CornerPointTwo As Object) As SketchEntitiesEnumerator Implements SketchLines.AddAsTwoPointRectangle
            Dim one() As Double = Nothing, two() As Double = Nothing
            CornerPointOne.GetPointData(one)
            CornerPointTwo.GetPointData(two)
            ' A rectangle without area can't be sketched, so it is refused.
            If one(0) = two(0) Or one(1) = two(1) Then Throw New ArgumentException("The rectangle's corners must differ in both coordinates")
            StandInApplication.Print("Rectangle from ({0}, {1}) to ({2}, {3})", one(0), one(1), two(0), two(1))
            ' Returns Nothing, whereas Inventor returns the enumerator of the four sketch lines it
            ' created.
            Return Nothing
        End Function

        Public Function SketchToModelSpace(ByVal SketchCoordinate As Point2d) As Point Implements PlanarSketch.SketchToModelSpace
            ' Returns Nothing, whereas Inventor returns the model-space point.
            Return Nothing
        End Function

        Public ReadOnly Property Profiles() As Profiles Implements PlanarSketch.Profiles
            Get
                Return Me
            End Get
        End Property

        Public Function AddForSolid(Optional ByVal Combine As Boolean = True, Optional ByVal ProfilePathSegments As Object = Nothing, Optional ByVal Reserved As Object = Nothing) As Profile Implements Profiles.AddForSolid
            ' Returns Nothing, whereas Inventor returns the new Profile.
            Return Nothing
        End Function

        Public ReadOnly Property ExtrudeFeatures() As ExtrudeFeatures Implements PartFeatures.ExtrudeFeatures
            Get
                Return Me
            End Get
        End Property

        Public Function CreateExtrudeDefinition(ByVal Profile As Profile, ByVal Operation As PartFeatureOperationEnum) As ExtrudeDefinition Implements ExtrudeFeatures.CreateExtrudeDefinition
            Return Me
        End Function

        Public Sub SetDistanceExtent(ByVal Distance As Object, ByVal ExtentDirection As PartFeatureExtentDirectionEnum) Implements ExtrudeDefinition.SetDistanceExtent
            ' Prints as soon as the extent is set, whereas Inventor only records it in the
            ' definition and builds nothing until ExtrudeFeatures.Add.
            StandInApplication.Print("Extrusion of {0}", Distance)
        End Sub

        Public Function AddExtrusion(ByVal Definition As ExtrudeDefinition) As ExtrudeFeature Implements ExtrudeFeatures.Add
            Return Me
        End Function

        Public ReadOnly Property StartFaces() As Faces Implements ExtrudeFeature.StartFaces
            Get
                Return Me
            End Get
        End Property

        ''' <summary>
        ''' The index is ignored and each face is this object, unlike Inventor, which returns the
        ''' face at that index.
        ''' </summary>
        Public ReadOnly Property Face(ByVal Index As Integer) As Face Implements Faces.Item
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Edges() As Edges Implements Face.Edges
            Get
                Return New StandInEdges()
            End Get
        End Property

        Public ReadOnly Property HoleFeatures() As HoleFeatures Implements PartFeatures.HoleFeatures
            Get
                Return Me
            End Get
        End Property

        Public Function CreateLinearPlacementDefinition(ByVal Plane As Object, ByVal ReferenceEntityOne As Object, ByVal DistanceOne As Object, ByVal ReferenceEntityTwo As Object, ByVal DistanceTwo As Object, ByVal BiasPoint As Object) As LinearHolePlacementDefinition Implements HoleFeatures.CreateLinearPlacementDefinition
            Return New StandInHolePlacement() With {.EdgeOne = ReferenceEntityOne, .DistanceOne = DistanceOne, .EdgeTwo = ReferenceEntityTwo, .DistanceTwo = DistanceTwo}
        End Function

        ''' <summary>
        ''' Declared as a Sub, whereas Inventor's method returns the new HoleFeature. It also
        ''' accepts only this stub's own placement objects.
        ''' </summary>
        Public Sub AddDrilledByThroughAllExtent(ByVal PlacementDefinition As Object, ByVal HoleDiameter As Object, ByVal ExtentDirection As PartFeatureExtentDirectionEnum) Implements HoleFeatures.AddDrilledByThroughAllExtent
            Dim place As StandInHolePlacement = PlacementDefinition
            StandInApplication.Print("Hole at {0} from edge {1} and {2} from edge {3}, diameter {4}", place.DistanceOne, place.EdgeOne.Number, place.DistanceTwo, place.EdgeTwo.Number, HoleDiameter)
        End Sub

        ' Form1 calls none of these.
        Public ReadOnly Property Feature(ByVal Index As Object) As PartFeature Implements PartFeatures.Item
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public ReadOnly Property Sketch(ByVal Index As Object) As PlanarSketch Implements PlanarSketches.Item
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public ReadOnly Property Line(ByVal Index As Integer) As SketchLine Implements SketchLines.Item
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public ReadOnly Property Profile(ByVal Index As Integer) As Profile Implements Profiles.Item
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Throw New NotImplementedException()
        End Function
    End Class

    Public Class StandInEdges
        Implements Edges

        Public ReadOnly Property Item(ByVal Index As Integer) As Edge Implements Edges.Item
            Get
                ' Any index gives a new edge that only records that index, unlike Inventor, which
                ' returns the face's real edge at that position.
                Return New StandInEdge() With {.Number = Index}
            End Get
        End Property
    End Class

    Public Class StandInEdge
        Implements Edge

        Public Number As Integer
    End Class

    Public Class StandInHolePlacement
        Implements LinearHolePlacementDefinition

        Public EdgeOne, DistanceOne, EdgeTwo, DistanceTwo As Object
    End Class

End Namespace
