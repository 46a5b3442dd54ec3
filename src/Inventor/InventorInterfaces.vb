' Declares late-bound COM interfaces for driving Inventor through IDispatch. Each call goes out
' through IDispatch::Invoke, by DispId where one is given and by name otherwise, so a member can
' be left out and declaration order does not matter. The return types chain into one path:
' Application gives the active Document and TransientGeometry, and a PartDocument's
' ComponentDefinition leads to Features, WorkPlanes and Sketches. A sketch on a work plane gets a
' rectangle of SketchLines, Profiles turns the sketch into a Profile, and ExtrudeFeatures builds
' an extrusion. The extrusion's StartFaces lead to Edges, which feed HoleFeatures for a placed
' hole.
Imports System.Reflection
Imports System.Runtime.InteropServices

Namespace Inventor

    ' Define the required interfaces.
    <Guid("29F0D463-C114-11D2-B77F-0060B0F159EF")> _
    <DefaultMember("Type")> _
    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport, _
      TypeIdentifier()> _
    Public Interface PartDocument
        ''' <summary>
        ''' DispId 0 is the default member (DISPID_VALUE), matching DefaultMember("Type"), so
        ''' reading the object's default value returns this same ObjectTypeEnum.
        ''' </summary>
        <DispId(0)> _
        ReadOnly Property Type() As ObjectTypeEnum

        ''' <summary>
        ''' Invoke dispatches on the DispId number alone, so each DispId here must equal the
        ''' server's; a wrong one calls a different member or fails.
        ''' </summary>
        <DispId(83886338)> _
        ReadOnly Property ComponentDefinition() As _
           PartComponentDefinition
    End Interface

    <Guid("DA33F1A3-7C3F-11D3-B794-0060B0F159EF")> _
       <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
       TypeIdentifier()> _
     Public Interface PartComponentDefinition
        <DispId(83886593)> _
        ReadOnly Property Features() As PartFeatures

        <DispId(83886595)> _
        ReadOnly Property WorkPlanes() As WorkPlanes

        <DispId(83886599)> _
        ReadOnly Property Sketches() As PlanarSketches
    End Interface

    <Guid("DA33F1A5-7C3F-11D3-B794-0060B0F159EF")> _
      <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
       TypeIdentifier()> _
    Public Interface PartFeatures
        Inherits System.Collections.IEnumerable

        ''' <summary>
        ''' Item is DispId 0, the collection's default member; its Index goes out as a VARIANT, so
        ''' an integer or any other value the server accepts can be passed, unlike the
        ''' Integer-indexed collections below.
        ''' </summary>
        <DispId(0)> _
        ReadOnly Property Item(<[In], _
           MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) _
           As PartFeature

        <DispId(83887108)> _
        ReadOnly Property ExtrudeFeatures() As ExtrudeFeatures

        <DispId(83887111)> _
        ReadOnly Property HoleFeatures() As HoleFeatures
    End Interface

    <Guid("2C16787F-83FF-11D4-8DDB-0010B541CAA8")> _
      <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
       DefaultMember("Type"), TypeIdentifier()> _
    Public Interface PlanarSketch
        <DispId(0)> _
        ReadOnly Property Type() As ObjectTypeEnum

        <DispId(83890690)> _
        ReadOnly Property SketchLines() As SketchLines

        ''' <summary>
        ''' Takes the Point2d as its own interface pointer rather than as IDispatch and returns a
        ''' model-space Point, whose coordinates are read back through GetPointData.
        ''' </summary>
        <DispId(83924750)> _
        Function SketchToModelSpace(<[In](), MarshalAs(UnmanagedType.Interface)> _
           ByVal SketchCoordinate As Point2d) _
           As Point

        <DispId(83924752)> _
        ReadOnly Property Profiles() As Profiles
    End Interface

    <Guid("A03B2CAF-A5F8-4522-BF79-CF4D497DCF4E")> _
    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport, TypeIdentifier()> _
    Public Interface PlanarSketches
        Inherits System.Collections.IEnumerable

        <DispId(0)> _
        ReadOnly Property Item(<[In], _
           MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) _
           As PlanarSketch

        ''' <summary>
        ''' PlanarEntity goes out as an IDispatch pointer, so a WorkPlane from WorkPlanes.Item can
        ''' be passed directly; UseFaceEdges is False when omitted.
        ''' </summary>
        <DispId(83895297)> _
        Function Add(<[In](), MarshalAs(UnmanagedType.IDispatch)> ByVal PlanarEntity As Object, _
           <[In]()> Optional ByVal UseFaceEdges As Boolean = False) As PlanarSketch
    End Interface

    <Guid("CB69F172-558E-11D3-B793-0060B0F159EF")> _
    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), DefaultMember("GetPointData"), TypeIdentifier()> _
    Public Interface Point
        ''' <summary>
        ''' Coords travels ByRef, in and out, as a SAFEARRAY of VT_R8 doubles, so the server can
        ''' hand back a new array; read the coordinates from the variable after the call, not from
        ''' the array passed in.
        ''' </summary>
        <DispId(0)> _
        Sub GetPointData(<[In](), Out(), MarshalAs(UnmanagedType.SafeArray, _
           SafeArraySubType:=VarEnum.VT_R8)> ByRef Coords() As Double)
    End Interface

    <Guid("CB69F173-558E-11D3-B793-0060B0F159EF")> _
    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), DefaultMember _
      ("GetPointData"), ComImport(), TypeIdentifier()> _
    Public Interface Point2d
        ''' <summary>
        ''' Same GetPointData contract as Point; the two are separate interfaces told apart by Guid.
        ''' </summary>
        <DispId(0)> _
        Sub GetPointData(<[In](), Out(), MarshalAs(UnmanagedType.SafeArray, _
           SafeArraySubType:=VarEnum.VT_R8)> ByRef Coords() As Double)
    End Interface

    ''' <summary>
    ''' Profile, ProfilePath and Profiles index with a plain Integer rather than a VARIANT;
    ''' inheriting IEnumerable lets For Each walk them through the COM enumerator.
    ''' </summary>
    <Guid("8006A03A-ECC4-11D4-8DE9-0010B541CAA8")> _
      <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
       TypeIdentifier()> _
    Public Interface Profile
        Inherits System.Collections.IEnumerable

        <DispId(0)> _
        ReadOnly Property Item(<[In]()> ByVal Index As Integer) As ProfilePath
    End Interface

    <Guid("B5461253-09AA-11D5-8DEC-0010B541CAA8")> _
      <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
       TypeIdentifier()> _
    Public Interface ProfilePath
        Inherits System.Collections.IEnumerable

        <DispId(0)> _
        ReadOnly Property Item(<[In]()> ByVal Index As Integer) As ProfileEntity
    End Interface

    <Guid("523EF757-245A-11D5-8DEC-0010B541CAA8")> _
      <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
       TypeIdentifier()> _
    Public Interface Profiles
        Inherits System.Collections.IEnumerable

        <DispId(0)> _
        ReadOnly Property Item(<[In]()> ByVal Index As Integer) As Profile

        ''' <summary>
        ''' Omitting Combine sends True, and omitted Object arguments go out as Nothing, an empty
        ''' VARIANT.
        ''' </summary>
        <DispId(83908867)> _
        Function AddForSolid(<[In]()> Optional ByVal Combine As Boolean = True, _
           <[In](), MarshalAs(UnmanagedType.Struct)> Optional ByVal ProfilePathSegments As Object = Nothing, _
           <[In](), MarshalAs(UnmanagedType.Struct)> Optional ByVal Reserved As Object = Nothing) As Profile
    End Interface

    ''' <summary>
    ''' AddAsTwoPointRectangle returns this collection of the entities it created, reached by
    ''' Integer Item or by For Each.
    ''' </summary>
    <Guid("B546124B-09AA-11D5-8DEC-0010B541CAA8")> _
    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport, TypeIdentifier()> _
    Public Interface SketchEntitiesEnumerator
        Inherits System.Collections.IEnumerable

        <DispId(0)> _
        ReadOnly Property Item(<[In]()> ByVal Index As Integer) As SketchEntity
    End Interface

    <Guid("8006A018-ECC4-11D4-8DE9-0010B541CAA8")> _
    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport, TypeIdentifier()> _
    Public Interface SketchLines
        Inherits System.Collections.IEnumerable

        <DispId(0)> _
        ReadOnly Property Item(<[In]()> ByVal Index As Integer) As SketchLine
        ''' <summary>
        ''' Both corners go out as IDispatch objects, so Point2d values from
        ''' TransientGeometry.CreatePoint2d pass in without conversion.
        ''' </summary>
        <DispId(83896322)> _
        Function AddAsTwoPointRectangle(<[In](), MarshalAs(UnmanagedType.IDispatch)> ByVal CornerPointOne As Object, <[In](), MarshalAs(UnmanagedType.IDispatch)> ByVal CornerPointTwo As Object) As SketchEntitiesEnumerator

    End Interface

    <Guid("97ECB3AE-6C6E-4D8A-A91E-564314494EB8")> _
    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), TypeIdentifier()> _
    Public Interface TransientGeometry
        ''' <summary>
        ''' Both coordinates default to 0 when omitted, so CreatePoint2d() gives (0, 0) and
        ''' CreatePoint2d(3) gives (3, 0); the hex DispId is the same Integer a decimal literal
        ''' would be.
        ''' </summary>
        <DispId(&H4004686)> _
        Function CreatePoint2d(<[In]()> Optional ByVal XCoord As Double = 0, _
           <[In]()> Optional ByVal YCoord As Double = 0) As Point2d
    End Interface

    <Guid("3AF77BAF-EECD-4301-823D-9B604FE5C176")> _
    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport, TypeIdentifier()> _
    Public Interface UserInterfaceManager
        <DispId(&H300DD0A)> _
        Property UserInteractionDisabled() As Boolean
    End Interface

    <Guid("70109AA3-63C1-11D2-B78B-0060B0EC020B")> _
    <DefaultMember("Type")> _
    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport, TypeIdentifier()> _
    Public Interface View
        <DispId(0)> _
        ReadOnly Property Type() As ObjectTypeEnum
        ''' <summary>
        ''' Fit's DoUpdate defaults to True, so Fit() with no argument sends True.
        ''' </summary>
        <DispId(&H3000404)> _
        Sub Update()
        <DispId(&H3000405)> _
        Sub Fit(<[In]()> Optional ByVal DoUpdate As Boolean = True)
    End Interface

    <Guid("46785C3B-7F4A-11D4-8DDB-0010B541CAA8")> _
    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport, TypeIdentifier()> _
    Public Interface WorkPlanes
        Inherits System.Collections.IEnumerable

        ''' <summary>
        ''' Returns the WorkPlane handle that PlanarSketches.Add accepts as its PlanarEntity.
        ''' </summary>
        <DispId(0)> _
        ReadOnly Property Item(<[In](), _
           MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) _
           As WorkPlane
    End Interface

    ' The type library's Guids and DispIds of the interfaces below are not known here, so they are
    ' left off: IDispatch binds their members by name, but a cast to one of them needs its Guid.
    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
      TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.Application")> _
    Public Interface Application
        ''' <summary>
        ''' Binding happens by name at run time, so a name that differs from the server's compiles
        ''' but fails only when the member is called.
        ''' </summary>
        ReadOnly Property Documents() As Documents

        ''' <summary>
        ''' Comes back as the general Document; its DocumentType can be compared with
        ''' kPartDocumentObject, the only value DocumentTypeEnum names.
        ''' </summary>
        ReadOnly Property ActiveDocument() As Document

        Property Visible() As Boolean

        Sub Quit()

        ''' <summary>
        ''' Supplies the Point2d values that the sketch calls take.
        ''' </summary>
        ReadOnly Property TransientGeometry() As TransientGeometry

        ReadOnly Property ActiveView() As View

        Property ScreenUpdating() As Boolean

        ReadOnly Property UserInterfaceManager() As UserInterfaceManager
    End Interface

    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
      TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.Documents")> _
    Public Interface Documents
        ReadOnly Property Count() As Integer
    End Interface

    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
      TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.Document")> _
    Public Interface Document
        ReadOnly Property DocumentType() As DocumentTypeEnum
    End Interface

    ''' <summary>
    ''' Edge and the member-less interfaces below are typed handles only: their objects are received
    ''' from one call and passed as arguments to another, and these declarations expose nothing to
    ''' call on them.
    ''' </summary>
    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
      TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.Edge")> _
    Public Interface Edge
    End Interface

    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
      TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.Edges")> _
    Public Interface Edges
        ''' <summary>
        ''' Picks an edge by Integer position; such edges suit the IDispatch reference-entity
        ''' arguments of HoleFeatures.CreateLinearPlacementDefinition.
        ''' </summary>
        ReadOnly Property Item(<[In]()> ByVal Index As Integer) As Edge
    End Interface

    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
      TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.ExtrudeDefinition")> _
    Public Interface ExtrudeDefinition
        ''' <summary>
        ''' Distance is marshaled as a VARIANT, as the distances of HoleFeatures are.
        ''' </summary>
        Sub SetDistanceExtent(<[In](), MarshalAs(UnmanagedType.Struct)> ByVal Distance As Object, _
           <[In]()> ByVal ExtentDirection As PartFeatureExtentDirectionEnum)
    End Interface

    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
      TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.ExtrudeFeature")> _
    Public Interface ExtrudeFeature
        ''' <summary>
        ''' Returns a Faces collection; Faces.Item and then Face.Edges reach single Edge handles.
        ''' </summary>
        ReadOnly Property StartFaces() As Faces
    End Interface

    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
      TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.ExtrudeFeatures")> _
    Public Interface ExtrudeFeatures
        ''' <summary>
        ''' Extrusion takes two calls here: CreateExtrudeDefinition returns an ExtrudeDefinition for
        ''' a Profile and an operation, SetDistanceExtent sets its extent, and Add takes the
        ''' definition and returns the ExtrudeFeature.
        ''' </summary>
        Function CreateExtrudeDefinition(<[In](), MarshalAs(UnmanagedType.Interface)> ByVal Profile As Profile, _
           <[In]()> ByVal Operation As PartFeatureOperationEnum) As ExtrudeDefinition

        Function Add(<[In](), MarshalAs(UnmanagedType.Interface)> ByVal Definition As ExtrudeDefinition) As ExtrudeFeature
    End Interface

    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
      TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.Face")> _
    Public Interface Face
        ReadOnly Property Edges() As Edges
    End Interface

    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
      TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.Faces")> _
    Public Interface Faces
        ReadOnly Property Item(<[In]()> ByVal Index As Integer) As Face
    End Interface

    ''' <summary>
    ''' The plane, reference entities and bias point go out as IDispatch pointers and both distances
    ''' as VARIANTs, so numbers or other values the server accepts can be passed.
    ''' </summary>
    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
      TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.HoleFeatures")> _
    Public Interface HoleFeatures
        ''' <summary>
        ''' Each distance is measured from the reference entity before it.
        ''' </summary>
        Function CreateLinearPlacementDefinition(<[In](), MarshalAs(UnmanagedType.IDispatch)> ByVal Plane As Object, _
           <[In](), MarshalAs(UnmanagedType.IDispatch)> ByVal ReferenceEntityOne As Object, _
           <[In](), MarshalAs(UnmanagedType.Struct)> ByVal DistanceOne As Object, _
           <[In](), MarshalAs(UnmanagedType.IDispatch)> ByVal ReferenceEntityTwo As Object, _
           <[In](), MarshalAs(UnmanagedType.Struct)> ByVal DistanceTwo As Object, _
           <[In](), MarshalAs(UnmanagedType.IDispatch)> ByVal BiasPoint As Object) As LinearHolePlacementDefinition

        ''' <summary>
        ''' PlacementDefinition is IDispatch, so the LinearHolePlacementDefinition from
        ''' CreateLinearPlacementDefinition passes straight in; HoleDiameter is a VARIANT, and as a
        ''' Sub it hands back no hole object.
        ''' </summary>
        Sub AddDrilledByThroughAllExtent(<[In](), MarshalAs(UnmanagedType.IDispatch)> ByVal PlacementDefinition As Object, _
           <[In](), MarshalAs(UnmanagedType.Struct)> ByVal HoleDiameter As Object, _
           <[In]()> ByVal ExtentDirection As PartFeatureExtentDirectionEnum)
    End Interface

    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
      TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.LinearHolePlacementDefinition")> _
    Public Interface LinearHolePlacementDefinition
    End Interface

    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
      TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.PartFeature")> _
    Public Interface PartFeature
    End Interface

    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
      TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.ProfileEntity")> _
    Public Interface ProfileEntity
    End Interface

    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
      TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.SketchEntity")> _
    Public Interface SketchEntity
    End Interface

    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
      TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.SketchLine")> _
    Public Interface SketchLine
    End Interface

    ''' <summary>
    ''' WorkPlanes.Item returns this handle and PlanarSketches.Add accepts it as PlanarEntity.
    ''' </summary>
    <InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport(), _
      TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.WorkPlane")> _
    Public Interface WorkPlane
    End Interface

End Namespace
