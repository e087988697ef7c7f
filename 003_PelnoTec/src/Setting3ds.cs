/*
 * Rewrites the 3DS import axis settings from the per-user 3DSCoodinate value, the same work as the
 * second half of SyscofSetting. For major versions below 7, it rebuilds the separate settings file
 * named by Ini3DSFold, keeping only that file's first line. From version 7 on, it writes three
 * keys instead. Config.RikcadPath and Config.RikcadEXENAME must already name an existing
 * executable, since its version is read first.
 */
using System;
using System.IO;
using System.Text;

namespace PelnoTec

{
    class Setting3ds
    {
        public Setting3ds()
        {

        }

        public void ininiSet()
        {
            string iniStr = "";

            IniFileHandler IniFile = new IniFileHandler(Config.INI_USERPATH);
            //Sys_Config.iniの座標入れ替え
            string coodinatNo = IniFile.getValueString("RIKCAD21", "3DSCoodinate");

            // The executable must exist, because GetVersionInfo throws FileNotFoundException
            // otherwise, and that exception reaches the caller.
            string HB9XVer = System.Diagnostics.FileVersionInfo.GetVersionInfo(Config.RikcadPath + "\\" + Config.RikcadEXENAME).FileMajorPart.ToString();
            int nHB9XVer = 0;
            if (!int.TryParse(HB9XVer, out nHB9XVer))
            {
                throw new ApplicationException("RIKCADバージョンが正しく取得できません。");
            }

            if (nHB9XVer < 7)
            {
                string load3DSINIstr = "";
                // Here Ini3DSFold is used as a full path as it stands, while SyscofSetting
                // prefixes it with Config.RikcadPath.
                load3DSINIstr = IniFile.getValueString("RIKCAD21", "Ini3DSFold");
                string iniheadstr = "";

                try
                {
                    // A read failure or an empty file leaves the header empty, and the file is
                    // then rebuilt with no first line of its own.
                    using (StreamReader sr = new StreamReader(load3DSINIstr, Encoding.GetEncoding("shift_jis")))
                    {
                        iniheadstr = sr.ReadLine(); //1行読み込み
                    }
                }
                catch
                {

                }

                iniStr = iniheadstr + "\r\n\r\n";

                // "1" keeps x, y, z. Any other value, a missing one included, maps Y to -z and Z
                // to y.
                if (coodinatNo == "1")
                {
                    iniStr = iniStr + "DIMENSION_X   x" + "\r\n" + "DIMENSION_Y   y" + "\r\n" + "DIMENSION_Z   z" + "\r\n\r\n";
                }
                else
                {
                    iniStr = iniStr + "DIMENSION_X   x" + "\r\n" + "DIMENSION_Y   -z" + "\r\n" + "DIMENSION_Z   y" + "\r\n\r\n";
                }

                iniStr = iniStr + "SCALE   1" + "\r\n" + "DECIMALS   5" + "\r\n\r\n";
                iniStr = iniStr + "FIT_BOTTOM_TO_Z   YES" + "\r\n";
                iniStr = iniStr + "FIT_OBJECT0_TO_X0Y0   NO" + "\r\n";
                iniStr = iniStr + "FIT_OBJECT0_NEEDED   YES" + "\r\n\r\n";
                iniStr = iniStr + "HOT2D_BOUNDING_BOX   YES" + "\r\n";
                iniStr = iniStr + "HOT2D_ZERO_POINT   NO" + "\r\n";
                iniStr = iniStr + "HOT2D_GRAVITY_POINT   YES" + "\r\n";
                iniStr = iniStr + "HOT2D_OUTERMOST_POINT   NO" + "\r\n\r\n";

                iniStr = iniStr + "HOT3D_BOUNDING_BOX   YES" + "\r\n";
                iniStr = iniStr + "HOT3D_ZERO_POINT   NO" + "\r\n";
                iniStr = iniStr + "HOT3D_GRAVITY_POINT   YES" + "\r\n\r\n";

                iniStr = iniStr + "FORCE_SMOOTH   ALL" + "\r\n";
                iniStr = iniStr + "IMPORT_HIDDEN_OBJECTS   NO" + "\r\n";
                iniStr = iniStr + "USE_ALPHA_CHANEL   YES" + "\r\n";
                iniStr = iniStr + "AUTO_OVERWRITE   NO";

                try
                {
                    // Write errors are ignored, so the method returns normally even when the file
                    // was not changed.
                    File.WriteAllText(load3DSINIstr, iniStr, Encoding.GetEncoding("shift_jis"));
                }
                catch
                {

                }
            }
            else
            {
                string dimensionX = "";
                string dimensionY = "";
                string dimensionZ = "";

                if (coodinatNo == "1")
                {
                    dimensionX = "x";
                    dimensionY = "y";
                    dimensionZ = "z";
                }
                else
                {
                    dimensionX = "x";
                    dimensionY = "-z";
                    dimensionZ = "y";

                }
                // IniFile still points at the per-user INI, so these keys land in its 3DSConverter
                // section, not in the program's own settings file.
                IniFile.setValueString("3DSConverter", "DIMENSION_X", dimensionX);
                IniFile.setValueString("3DSConverter", "DIMENSION_Y", dimensionY);
                IniFile.setValueString("3DSConverter", "DIMENSION_Z", dimensionZ);

            }

        }
    }


}
