// Stand-in for the Inventor API's enumerations that 001, 010, 019 and 020 use (own values).
namespace Inventor
{
    /// <summary>
    /// Inventor's DocumentTypeEnum has further members that this stub leaves out, such as
    /// kPresentationDocumentObject.
    /// </summary>
    public enum DocumentTypeEnum { kUnknownDocumentObject = 0, kPartDocumentObject = 1, kAssemblyDocumentObject = 2, kDrawingDocumentObject = 3 }

    public enum UnitsTypeEnum { kDatabaseLengthUnits = 0, kCentimeterLengthUnits = 1, kMillimeterLengthUnits = 2, kInchLengthUnits = 3 }

    public enum DrawingSheetSizeEnum
    {
        kDefaultDrawingSheetSize = 0, kCustomDrawingSheetSize, kADrawingSheetSize, kBDrawingSheetSize, kCDrawingSheetSize,
        kDDrawingSheetSize, kEDrawingSheetSize, kFDrawingSheetSize, kA0DrawingSheetSize, kA1DrawingSheetSize,
        kA2DrawingSheetSize, kA3DrawingSheetSize, kA4DrawingSheetSize, k9x12InDrawingSheetSize, k12x18InDrawingSheetSize,
        k18x24InDrawingSheetSize, k24x36InDrawingSheetSize, k30x42InDrawingSheetSize, k36x48InDrawingSheetSize
    }

    public enum PageOrientationTypeEnum { kDefaultPageOrientation = 0, kLandscapePageOrientation, kPortraitPageOrientation }

    /// <summary>
    /// Inventor also has the other three corner positions for a title block, which this stub leaves
    /// out.
    /// </summary>
    public enum TitleBlockLocationEnum { kBottomRightPosition = 1 }

    /// <summary>Views of a model have the values 10499, 10501, 10503 and 10504 (020's DrawingUtil.IsModelView).</summary>
    public enum DrawingViewTypeEnum { kStandardDrawingViewType = 10499, kProjectedDrawingViewType = 10501, kDraftDrawingViewType = 10502 }

    public enum CurveTypeEnum { kLineCurve = 1, kLineSegmentCurve, kCircularArcCurve }

    public enum ObjectTypeEnum { kVertexObject = 1, kVertexProxyObject, kWorkPointObject, kWorkPointProxyObject }

    public enum MemberEditScopeEnum { kEditActiveMember = 1, kEditAllMembers, kEditChosenMembers }

    public enum ModelStateTypeEnum { kPrimaryModelState = 1, kCustomModelState, kSubstituteModelState }

    public enum RevitExportStructureTypeEnum { kAllInOneElementStructure = 1 }
}
