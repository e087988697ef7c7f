using System.Drawing;

namespace PelnoTec.Properties
{
    /// <summary>
    /// The images the forms use, read from the PNG files under Resources\ that the project embeds.
    /// </summary>
    internal class Resources
    {
        static Bitmap Load(string name)
        {
            return new Bitmap(typeof(Resources).Assembly.GetManifestResourceStream("PelnoTec.Resources." + name + ".png"));
        }

        internal static Bitmap Folder_Closed_32xLG2
        {
            get { return Load("Folder_Closed_32xLG2"); }
        }

        internal static Bitmap File_32
        {
            get { return Load("File_32"); }
        }
    }
}
