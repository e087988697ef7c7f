/*
 * Finds the install folders of three external programs from settings in the per-user INI, and
 * records their executable and settings file names in Config. When a section's AppStartFlg is "1",
 * the folder is taken from the registry; otherwise, or after a registry failure, it comes from the
 * manual AppPath key. A registry failure also writes AppStartFlg back as "0", so later calls go
 * straight to the manual path. Callers receive the folder as a return value; none of these methods
 * stores it in Config.
 */
using System;
using System.IO;
using Microsoft.Win32;

namespace PelnoTec
{
    class PathGet
    {
        public string GetRikcadPath()
        {
            string rikpath = "";
            IniFileHandler IniFile = new IniFileHandler(Config.INI_USERPATH);
            if (IniFile.getValueString("RIKCAD21", "AppStartFlg") == "1")
            {
                string exeRegKey;
                string exeRegPath = "";
                try
                {
                    exeRegKey = IniFile.getValueString("RIKCAD21", "AppRegKey");
                    // AppRegKey names a key under HKEY_CLASSES_ROOT whose default value is a class
                    // name. If the key is missing, OpenSubKey returns null and the GetValue call
                    // throws into the catch below.
                    using (Microsoft.Win32.RegistryKey RegUserSubV = Registry.ClassesRoot.OpenSubKey(exeRegKey, false))
                    {
                        exeRegPath = (string)RegUserSubV.GetValue("");

                        string AppType = "\\DefaultIcon";

                        // The two listed class names read the executable from DefaultIcon; any
                        // other class name takes it from the shell open command. Both values start
                        // with the executable path, which GetDirPath cuts out.
                        if (exeRegPath == "RIKCAD.pln.10")
                        {
                            AppType = "\\DefaultIcon";
                        }
                        else if (exeRegPath == "RIKCAD.pln.11")
                        {
                            AppType = "\\DefaultIcon";
                        }
                        else
                        {
                            AppType = "\\shell\\open\\command";
                        }

                        using (Microsoft.Win32.RegistryKey RegUserSubV2 = Registry.ClassesRoot.OpenSubKey(exeRegPath + AppType, false))
                        {
                            exeRegPath = (string)RegUserSubV2.GetValue("");
                            rikpath = GetDirPath(exeRegPath);
                        }

                    }
                }
                catch (Exception Excep)
                {

                    // Because this block ends by throwing, the manual path read here is not
                    // returned and the executable-name check below is skipped. The caller gets
                    // only the message, and the reset flag makes the next call use AppPath.
                    IniFile.setValueString("RIKCAD21", "AppStartFlg", "0");
                    rikpath = IniFile.getValueString("RIKCAD21", "AppPath");
                    throw new Exception("現在設定されているRIKCADの拡張子の関連先が見つかりません。\r\n手動設定先を参照先とします。\r\n" + Excep.Message);

                }
            }
            else
            {
                rikpath = IniFile.getValueString("RIKCAD21", "AppPath");
            }
            // If neither starter file exists in the folder, Config.RikcadEXENAME keeps whatever it
            // held before.
            if (File.Exists(rikpath + "\\RIKCAD Starter.exe"))
            {
                Config.RikcadEXENAME = "RIKCAD Starter.exe";
            }
            else if (File.Exists(rikpath + "\\RIKCAD21 Starter.exe"))
            {
                Config.RikcadEXENAME = "RIKCAD21 Starter.exe";
            }

            return rikpath;
        }

        public string GetPresenPath()
        {
            string presenPath = "";
            IniFileHandler IniFile = new IniFileHandler(Config.INI_USERPATH);

            Config.PresenEXENAME = IniFile.getValueString("PRESEN", "ExeFile");
            Config.PresenININAME = IniFile.getValueString("PRESEN_COMMON", "IniFile");
            string keyName = IniFile.getValueString("PRESEN", "name");
            string ExeRegKey;
            if (IniFile.getValueString("PRESEN_COMMON", "AppStartFlg") == "1")
            {
                ExeRegKey = IniFile.getValueString("PRESEN", "AppRegKey");

                try
                {
                    // Here the key is under HKEY_LOCAL_MACHINE, and the value named by "name"
                    // holds the path directly. A missing value falls back to the manual path.
                    using (Microsoft.Win32.RegistryKey GetKey = Registry.LocalMachine.OpenSubKey(ExeRegKey, false))
                    {
                        presenPath = (string)GetKey.GetValue(keyName) ?? IniFile.getValueString("PRESEN", "AppPath");
                    }
                }
                catch
                {
                    // GetRetuchPath reads and resets this same PRESEN_COMMON flag, so a registry
                    // failure here also turns off the registry lookup for the other program.
                    IniFile.setValueString("PRESEN_COMMON", "AppStartFlg", "0");
                    presenPath = IniFile.getValueString("PRESEN", "AppPath");
                }
            }
            else
            {
                presenPath = IniFile.getValueString("PRESEN", "AppPath");
            }
            return presenPath;
        }

        public string GetRetuchPath()
        {
            string retuchPath = "";
            IniFileHandler IniFile = new IniFileHandler(Config.INI_USERPATH);
            Config.RetouchEXENAME = IniFile.getValueString("RETOUCH", "ExeFile");
            // This overwrites Config.PresenININAME from the same key that GetPresenPath reads, so
            // both methods leave one shared value.
            Config.PresenININAME = IniFile.getValueString("PRESEN_COMMON", "IniFile");
            string keyName = IniFile.getValueString("RETOUCH", "name");
            string ExeRegKey;
            if (IniFile.getValueString("PRESEN_COMMON", "AppStartFlg") == "1")
            {
                ExeRegKey = IniFile.getValueString("RETOUCH", "AppRegKey");
                try
                {
                    using (Microsoft.Win32.RegistryKey GetKey = Registry.LocalMachine.OpenSubKey(ExeRegKey, false))
                    {
                        retuchPath = (string)GetKey.GetValue(keyName) ?? IniFile.getValueString("RETOUCH", "AppPath");
                    }
                }
                catch
                {
                    IniFile.setValueString("PRESEN_COMMON", "AppStartFlg", "0");
                    retuchPath = IniFile.getValueString("RETOUCH", "AppPath");
                }
            }
            else
            {
                retuchPath = IniFile.getValueString("RETOUCH", "AppPath");
            }
            return retuchPath;
        }
        //エンジン名が入る文字列を取得統一
        private string GetDirPath(string path)
        {

            string sPath = "";

            // Example: a quoted command value "C:\Apps\Tool\tool.exe" "%1" is cut after .exe,
            // which is matched in any case. Its quotes are then removed, and the result is
            // C:\Apps\Tool. A DefaultIcon value C:\Apps\Tool\tool.exe,0 gives the same folder.
            // Texts of four characters or fewer give "".
            if (path.Length > 4)
            {
                string SplitLeftExe = null;
                SplitLeftExe = path.Substring(0, path.IndexOf(".exe", StringComparison.OrdinalIgnoreCase) + 4);
                SplitLeftExe = SplitLeftExe.Replace("\"", "");
                // When the drive colon is not the second character, one leading character is
                // dropped, for example a space left before the drive letter.
                if (SplitLeftExe.IndexOf(":") != 1)
                {
                    SplitLeftExe = SplitLeftExe.Substring(1);
                }
                sPath = Path.GetDirectoryName(SplitLeftExe);

            }
            return sPath;

        }

    }


}
