namespace dordeLin
{
    /// <summary>
    /// Wall end caps, as stored in wallEndCap: none, at the start, at the end, at both ends, or
    /// closing the wall back to its start.
    /// </summary>
    public enum endCap { None, Horizontal, Vertical, Both, Connect }
}
