/*
 * Prepares the external CAD program's settings before a run and then starts it on a project file.
 * SyscofSetting checks the executable under Config.RikcadPath and picks the settings file by the
 * executable's major version. It then writes the save folder into that file and sets the 3DS
 * import axes from the per-user 3DSCoodinate value. SysStart refreshes a Work folder under the
 * install folder with the project's 建物GSM_* folders and launches the executable with the file
 * path. Config.RikcadPath and the file names in Config must be set first, and SyscofSetting may
 * change Config.RikcadININAME.
 */
using System;
using System.IO;
using System.Text;
using Microsoft.VisualBasic.FileIO;

namespace PelnoTec
{
    class RikcadConfig
    {
        public RikcadConfig()
        {

        }

        public void SyscofSetting(string DefaultPath)
        {
            if (!File.Exists(Config.RikcadPath + "\\" + Config.RikcadEXENAME))
            {
                throw new ApplicationException("RIKCAD実行ファイルが見つかりません。");
            }

            int hb9xver = 0;
            // The version is the major version number from the executable's version resource. It
            // decides both where the settings file lives and how the axes are written.
            if (!int.TryParse(System.Diagnostics.FileVersionInfo.GetVersionInfo(Config.RikcadPath + "\\" + Config.RikcadEXENAME).FileMajorPart.ToString(), out hb9xver))
            {
                throw new ApplicationException("RIKCADバージョンが正しく取得できません。");
            }

            string hb9xPath = Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData);

            string NormelorCADiniPath = Config.RikcadPath + "\\" + Config.RikcadININAME;

            // Major version 6 or lower: the settings file stays in the install folder. If it
            // exists but is under 5000 bytes, it is replaced by the default copy, and copy errors
            // are ignored. A missing default file stops the run, while a missing settings file is
            // left alone here.
            if (hb9xver <= 6)
            {

                if (File.Exists(NormelorCADiniPath))
                {
                    if (File.Exists(Config.RikcadPath + "\\" + Config.RikcadDefININAME) == false)
                    {
                        throw new ApplicationException("RIKCAD21Def.iniファイルが存在しないため、RIKCADを起動できません。");

                    }

                    FileInfo fi = new FileInfo(NormelorCADiniPath);
                    if (fi.Length < 5000)
                    {
                        try
                        {
                            File.Copy(Config.RikcadPath + "\\" + Config.RikcadDefININAME, NormelorCADiniPath, true);
                        }
                        catch
                        {

                        }

                    }

                }
            }
            else if (hb9xver > 6)
            {
                // From version 7, the settings file lives under the common application data
                // folder, one folder per version. This method seeds it from the install folder's
                // copy only when it is absent.
                Config.RikcadININAME = "RIKCAD.ccf";
                // Example: version 8 gives C:\ProgramData\NORMELOR\RIKCAD8\RIKCAD.ccf.
                string hb9xDir = hb9xPath + "\\NORMELOR\\RIKCAD" + hb9xver.ToString();
                NormelorCADiniPath = hb9xDir + "\\" + Config.RikcadININAME;

                if (Directory.Exists(hb9xDir) == false)
                {

                    try
                    {
                        // Errors here are ignored. If the folder still doesn't exist, the
                        // File.Copy below fails and its catch raises the message about copying.
                        Directory.CreateDirectory(hb9xDir);
                    }
                    catch
                    {

                    }

                }
                if (File.Exists(NormelorCADiniPath) == false)
                {
                    if (File.Exists(Config.RikcadPath + "\\" + Config.RikcadININAME))
                    {
                        try
                        {
                            File.Copy(Config.RikcadPath + "\\" + Config.RikcadININAME, NormelorCADiniPath, true);
                        }
                        catch
                        {
                            throw new ApplicationException("RIKCAD" + hb9xver.ToString() + "\\RIKCAD.ccfファイルをprogramdataにコピーできない為、保存先等の設定ができませんでした。");
                        }
                    }
                    else
                    {
                        throw new ApplicationException("RIKCAD.ccfファイルがRIKCAD" + hb9xver.ToString() + "に存在しないため、保存先等の設定ができませんでした。");

                    }
                }
            }

            IniFileHandler RikcadIniFile = new IniFileHandler();
          
            try
            {
                RikcadIniFile.filePath = NormelorCADiniPath;
                // Writes the caller's save folder as General/DefaultPath into whichever settings
                // file the branch above chose.
                RikcadIniFile.setValueString("General", "DefaultPath", DefaultPath);//保存フォルダパス
            }
            catch (ArgumentException Excep)
            {
                throw new ApplicationException(Excep.Message);
            }

            string iniStr = "";
            string coodinatNo = "";

            try
            {
                // The same handler now points at the per-user INI, and the later read of
                // Ini3DSFold uses it. The version-7 branch points it back at the settings file
                // before writing.
                RikcadIniFile.filePath = Config.INI_USERPATH; //初期設定値INIファイルのパスを変数パスに代入
                coodinatNo = RikcadIniFile.getValueString("RIKCAD21", "3DSCoodinate");
            }
            catch (ArgumentException Excep)
            {
                throw new ApplicationException(Excep.Message);
            }

            if (hb9xver < 7)
            {
                string load3DSINIstr = "";
                load3DSINIstr = Config.RikcadPath + "\\" + RikcadIniFile.getValueString("RIKCAD21", "Ini3DSFold");
                string iniheadstr = "";

                try
                {
                    // Only the first line of the existing file survives. A read failure leaves the
                    // header as "", and an empty file gives a null line, which the concatenation
                    // below treats as "".
                    using (StreamReader sr = new StreamReader(load3DSINIstr, Encoding.GetEncoding("shift_jis")))
                    {
                        iniheadstr = sr.ReadLine(); //1行読み込み
                    }
                }
                catch
                {

                }

                iniStr = iniheadstr + "\r\n\r\n";

                // "1" keeps the axes as x, y, z. Any other value, including a missing key, maps Y
                // to -z and Z to y.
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
                    // The whole file is replaced by the header and the fixed settings above. Write
                    // errors are ignored, so the method still returns normally.
                    File.WriteAllText(load3DSINIstr, iniStr, System.Text.Encoding.GetEncoding("shift_jis"));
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

                // For version 7 and later, the axes go into the 3DSConverter section of the
                // settings file instead of a separate file.
                RikcadIniFile.filePath = NormelorCADiniPath;
                RikcadIniFile.setValueString("3DSConverter", "DIMENSION_X",dimensionX);
                RikcadIniFile.setValueString("3DSConverter", "DIMENSION_Y",dimensionY);
                RikcadIniFile.setValueString("3DSConverter", "DIMENSION_Z",dimensionZ);

            }

        }


        public void SysStart(string filepath)
        {

            string projectDir = Path.GetDirectoryName(filepath);
            try
            {

                // Work is deleted permanently first, so after the copy it holds only this
                // project's 建物GSM_* folders. Each copy goes into Work under the folder's own name.
                if (Directory.Exists(Config.RikcadPath + "\\RIKCAD21ﾗｲﾌﾞﾗﾘ\\Work"))
                {
                    FileSystem.DeleteDirectory(Config.RikcadPath + "\\RIKCAD21ﾗｲﾌﾞﾗﾘ\\Work", UIOption.OnlyErrorDialogs, RecycleOption.DeletePermanently, UICancelOption.DoNothing);
                }
                // Only folders directly inside the project file's folder are matched.
                string[] folderlist = Directory.GetDirectories(projectDir, "建物GSM_*", System.IO.SearchOption.TopDirectoryOnly);
                foreach (string folderpath in folderlist)
                {
                    string copypath = Config.RikcadPath + "\\RIKCAD21ﾗｲﾌﾞﾗﾘ\\Work\\" + Path.GetFileName(folderpath);

                    FileSystem.CopyDirectory(folderpath, copypath, UIOption.OnlyErrorDialogs, UICancelOption.DoNothing);

                }

                // The project path is quoted, so spaces in it do not split it. The executable
                // path is passed as it is: the shell start takes spaces.
                System.Diagnostics.Process.Start(Config.RikcadPath + "\\" + Config.RikcadEXENAME, "\"" + filepath + "\"");

            }
            catch (ArgumentException Excep)
            {
                // Only ArgumentException is rewrapped; other I/O or start errors reach the caller
                // unchanged.
                throw new ApplicationException(Excep.Message);
            }

        }

    }

}
