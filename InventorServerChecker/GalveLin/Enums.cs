namespace GalveLin
{
    /// <summary>
    /// Engine types that the engine manager knows; passed to it as int.
    /// </summary>
    public enum eEngineType
    {
        InventorServer = 1
    }

    /// <summary>
    /// What QueryStatus reports for an engine; passed back from the engine manager as int.
    /// </summary>
    public enum eEngineStatus
    {
        NotInstalled = 0,
        Installed = 1
    }
}
