namespace GarviLin.Catalogue.My.Resources
{
    /// <summary>The images of the C# screens: blank 16x16 placeholders for the toolbar buttons.</summary>
    internal static class Resources
    {
        private static System.Resources.ResourceManager resourceMan;

        internal static System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if (resourceMan == null) resourceMan = new System.Resources.ResourceManager("GarviLin.Catalogue.My.Resources.Resources", typeof(Resources).Assembly);
                return resourceMan;
            }
        }

        internal static System.Drawing.Bitmap Add { get { return (System.Drawing.Bitmap)ResourceManager.GetObject("Add"); } }
        internal static System.Drawing.Bitmap Edit { get { return (System.Drawing.Bitmap)ResourceManager.GetObject("Edit"); } }
        internal static System.Drawing.Bitmap Delete { get { return (System.Drawing.Bitmap)ResourceManager.GetObject("Delete"); } }
        internal static System.Drawing.Bitmap Close { get { return (System.Drawing.Bitmap)ResourceManager.GetObject("Close"); } }
        internal static System.Drawing.Bitmap Save { get { return (System.Drawing.Bitmap)ResourceManager.GetObject("Save"); } }
        internal static System.Drawing.Bitmap Cancel { get { return (System.Drawing.Bitmap)ResourceManager.GetObject("Cancel"); } }
    }
}
