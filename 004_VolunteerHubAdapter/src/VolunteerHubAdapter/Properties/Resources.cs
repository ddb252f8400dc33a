using System.Drawing;

namespace VolunteerHubAdapter.Properties
{
    /// <summary>
    /// The project's resources, kept as embedded files. The icon is a blank placeholder image.
    /// </summary>
    internal class Resources
    {
        internal static Bitmap VolunteerHub_icon
        {
            get { return new Bitmap(typeof(Resources).Assembly.GetManifestResourceStream("VolunteerHubAdapter.Properties.VolunteerHub_icon.png")); }
        }
    }
}
