/*
 * Simple text checks on user input: digits only, an e-mail shape, whether a path lies in a system
 * folder, and whether it is the C drive root.
 */
using System;
using System.Text.RegularExpressions;

namespace PelnoTec
{
    class Vaildation
    {
        public bool Numeric_check(string value)
        {
            // Returns true when no character outside 0-9 occurs, so "" passes, while "-1", "1.5"
            // and full-width digits fail.
            if (System.Text.RegularExpressions.Regex.IsMatch(value, "[^0-9]+"))
            {
                return false;
            }
            return true;
        }

        public bool Email_check(string value)
        {
            // Anchored, case-insensitive match with a top-level part of 2 to 4 letters. A
            // top-level part of five or more letters fails, and so does a missing dot after the @.
            if (System.Text.RegularExpressions.Regex.IsMatch(value, @"\A[A-Z0-9._%+-]+@[A-Z0-9.-]+\.[A-Z]{2,4}\z", RegexOptions.IgnoreCase))
            {
                return true;
            }
            return false;
        }

        public bool WinSysDir_check(string value)
        {
            // Plain substring tests in any letter case, anywhere in the text, as Windows paths
            // ignore case. "d:\x\C:\Windows\y" and "c:\windows" both count.
            if (InFolder(value, System.Environment.SpecialFolder.ProgramFilesX86))
            {
                return true;
            }
            if (InFolder(value, System.Environment.SpecialFolder.ProgramFiles))
            {
                return true;
            }
            if (InFolder(value, System.Environment.SpecialFolder.Windows))
            {
                return true;
            }
            if (InFolder(value, System.Environment.SpecialFolder.CommonApplicationData))
            {
                return true;
            }
            if (InFolder(value, System.Environment.SpecialFolder.ApplicationData))
            {
                return true;
            }

            return false;
        }

        // A system folder the platform does not have is "" (ProgramFiles and Windows under
        // Mono), which every text contains.
        private static bool InFolder(string value, Environment.SpecialFolder folder)
        {
            string path = Environment.GetFolderPath(folder);
            return path != "" && value.IndexOf(path, StringComparison.OrdinalIgnoreCase) >= 0;
        }

        public bool RootC_Dir_check(string value)
        {
            // Exact, case-sensitive comparison: C:\, C: and C pass, while lower-case c:\ fails.
            if (value == @"C:\" || value == @"C:" || value == "C")
            {
                return true;
            }
            return false;
        }
    }

}
