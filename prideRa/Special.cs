namespace prideRa
{
    /// <summary>
    /// Make Special: the make-typical dialog writing its drawing into the specials folder
    /// (pathOfSpecial) instead of the typicals folder.
    /// </summary>
    public class Special : makeTypicalForm
    {
        public string pathOfSpecial
        {
            get { return pathOfTypical; }
            set { pathOfTypical = value; }
        }

        public Special()
        {
            Text = "Make Special";
        }
    }
}
