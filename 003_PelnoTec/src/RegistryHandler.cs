/*
 * Reads the default value of the subkey named by regkey under a registry root given by the caller,
 * and cuts the executable path out of it. With exename_flg true it returns the executable's
 * folder; with false it returns the executable path itself.
 */
using System.IO;

namespace PelnoTec
{
    class RegistryHandler
    {
        private string _regkey;

        public RegistryHandler()
        {
            _regkey = "";
        }
        public RegistryHandler(string regkey)
        {
            _regkey = regkey;
        }
        public string regkey
        {
            get { return _regkey; }
            set { _regkey = value; }
        }
        public string GetVaule(Microsoft.Win32.RegistryKey rk,bool exename_flg)
        {
            string sPath = "";
            string RegUserPath = null;
            try
            {
                // A missing subkey makes OpenSubKey return null and the next call throw. That
                // error, like any other, is rethrown as a plain Exception carrying only the
                // message.
                using (Microsoft.Win32.RegistryKey RegUserSubV = rk.OpenSubKey(_regkey, false))
                {
                    // A key without a default value gives "", and so an empty path.
                    RegUserPath = (string)RegUserSubV.GetValue("", "");
                }
            }
            catch (System.Exception Excep)
            {
                throw new System.Exception(Excep.Message);
            }

            // Example: "C:\Apps\tool.exe" /open becomes C:\Apps\tool.exe after cutting at .exe and
            // removing the quotes. Values of four characters or fewer give "".
            if (RegUserPath.Length > 4)
            {
                string SplitLeftExe = null;
                SplitLeftExe = RegUserPath.Substring(0, RegUserPath.IndexOf(".exe", System.StringComparison.OrdinalIgnoreCase) + 4);
                SplitLeftExe = SplitLeftExe.Replace("\"", "");
                if (SplitLeftExe.IndexOf(":") != 1)
                {
                    SplitLeftExe = SplitLeftExe.Substring(1);
                }
                if (exename_flg) {
                    sPath = Path.GetDirectoryName(SplitLeftExe);
                }
                else
                {
                    sPath = SplitLeftExe;

                }

            }
            return sPath;
        }
    }


}
