/*
 * Stores the main window's client size and location as user-scoped values through
 * ApplicationSettingsBase. All callers reach them through one synchronized shared instance. Each
 * property reads and writes its value by name in the base class's store, starting from 1000×700
 * and 50,50 when nothing has been saved yet.
 */
using System.Configuration;
using System.Drawing;

namespace PelnoTec.Properties
{
    /// <summary>
    /// User-scoped settings: the main window's size and place, kept between starts.
    /// </summary>
    internal sealed class Settings : ApplicationSettingsBase
    {
        private static Settings defaultInstance = (Settings)Synchronized(new Settings());

        public static Settings Default
        {
            get { return defaultInstance; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("1000, 700")]
        public Size MyClientSize
        {
            get { return (Size)this["MyClientSize"]; }
            set { this["MyClientSize"] = value; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("50, 50")]
        public Point MyLocation
        {
            get { return (Point)this["MyLocation"]; }
            set { this["MyLocation"] = value; }
        }
    }
}
