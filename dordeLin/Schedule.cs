namespace dordeLin
{
    /// <summary>
    /// Named by 012_prideRa (using static dordeLin.Schedule in OemPn, oemPnForm and OptionCopy);
    /// those files call none of its members by name.
    /// </summary>
    public static class Schedule { }

    /// <summary>
    /// Named by 012_prideRa (the view2dViewMethods alias in methods.cs), which calls none of its members.
    /// </summary>
    public static class view2dView { }
}
