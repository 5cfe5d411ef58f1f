namespace AlneVo.My
{
    /// <summary>
    /// The My namespace's entry point for the application object (My.Application).
    /// </summary>
    internal static class MyProject
    {
        private static MyApplication application;

        internal static MyApplication Application
        {
            get
            {
                if (application == null)
                    application = new MyApplication();
                return application;
            }
        }
    }
}
