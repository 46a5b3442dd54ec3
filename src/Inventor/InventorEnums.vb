' Declares local copies of the type library's extrude-direction, feature-operation and
' document-type enumerations. Each is tied to the library's type by its TypeIdentifier scope and
' name, so its values cross into COM calls as plain integers and must equal the server's.
Imports System.Runtime.InteropServices
Namespace Inventor
    <Guid("D56C4513-7B52-4020-8FFB-E531EF8C69BF")> _
    <TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.PartFeatureExtentDirectionEnum")> _
    Public Enum PartFeatureExtentDirectionEnum
        kPositiveExtentDirection = 20993   '&H5201
        kNegativeExtentDirection = 20994   '&H5202
        kSymmetricExtentDirection = 20995   '&H5203
    End Enum

    <Guid("5E441A99-F1EE-472B-A356-383075A9303D")> _
    <TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.PartFeatureOperationEnum")> _
    Public Enum PartFeatureOperationEnum
        kJoinOperation = 20481   '&H5001
        kCutOperation = 20482   '&H5002
        kIntersectOperation = 20483   '&H5003
        kSurfaceOperation = 20484   '&H5004
        kNewBodyOperation = 20485   '&H5005
    End Enum

    ''' <summary>
    ''' Both enums below keep only kPartDocumentObject, with the same value 12290, so
    ''' Document.DocumentType and the Type properties compare against one number; any other value
    ''' the server returns matches no named member.
    ''' </summary>
    <TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.DocumentTypeEnum")> _
    Public Enum DocumentTypeEnum
        kPartDocumentObject = 12290   '&H3002
    End Enum

    <TypeIdentifier("D98A091D-3A0F-4C3E-B36E-61F62068D488", "Inventor.ObjectTypeEnum")> _
    Public Enum ObjectTypeEnum
        kPartDocumentObject = 12290   '&H3002
    End Enum
End Namespace
