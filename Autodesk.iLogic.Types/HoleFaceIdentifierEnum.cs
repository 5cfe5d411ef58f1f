namespace Autodesk.iLogic.Types
{
    /// <summary>
    /// Defines the face identifiers of a work hole feature.
    /// </summary>
    public enum HoleFaceIdentifierEnum
    {
        /// <summary>
        /// Defines the main cylindrical face of a through or flat bottomed hole.
        /// </summary>
        MainCylinder,

        /// <summary>
        /// Defines the cylindrical face of a tapped hole.
        /// </summary>
        SecondCylinder,

        /// <summary>
        /// Defines the middle plane of a countersink or a counterbore hole.
        /// </summary>
        MiddlePlane,

        /// <summary>
        /// Defines the conical face a countersink hole.
        /// </summary>
        CountersinkCone,

        /// <summary>
        /// Defines the planer face of the drill point.
        /// </summary>
        DrillPointPlane,

        /// <summary>
        /// Defines the conical face of the drill point.
        /// </summary>
        DrillPointCone
    }
}
