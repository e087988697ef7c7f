/*
 * Holds process-wide settings as static members: the per-user settings file location, a root
 * folder, install folders and file names for three external programs, ten free-check slots and two
 * sort values. All values sit in static fields, so every class in the program sees and changes one
 * shared copy. PathGet fills in the executable and settings file names it reads from the per-user
 * INI. RikcadConfig and Setting3ds read the install folder and file names when they configure and
 * start the program, and SyscofSetting may replace RikcadININAME. Nothing here sets the path
 * fields, so they stay null until some caller assigns them.
 */
using System;

namespace PelnoTec
{
   class Config
    {
        #region フォルダ定義

        /// <summary>
        /// Null until assigned; the setter stores any value, including null, with no check.
        /// </summary>
        static string _RootDir;

        /// <summary>
        /// デバック時のINIファイルがある場所
        /// </summary>
       public static string RootDir
        {
            get { return Config._RootDir; }
            set { Config._RootDir = value; }
        }

        #endregion

        #region 各アプリケーション名
        /// <summary>
        /// These fields start as null. RikcadPath must be set before RikcadConfig or Setting3ds
        /// run, since both join it with RikcadEXENAME to find the executable and read its version.
        /// </summary>
        static string _RikcadPath;//RIKCAD場所
        static string _RikcadEXENAME;//RIKCAD実行ファイル名
        static string _RikcadTPLPath;//RIKCADTPLファイル名
        /// <summary>
        /// SyscofSetting overwrites this with RIKCAD.ccf when the executable's major version is
        /// above 6, so later reads of RikcadININAME see that name rather than the earlier one.
        /// </summary>
        static string _RikcadININAME;//RIKCAD初期設定ファイル名
        static string _RikcadDefININAME;//RIKCAD標準初期設定ファイル名
        static string _PresenPath;//プレゼン場所
        /// <summary>
        /// GetPresenPath sets PresenEXENAME from the ExeFile key, GetRetuchPath sets RetouchEXENAME
        /// the same way, and both of them set PresenININAME.
        /// </summary>
        static string _PresenEXENAME;//プレゼン実行ファイル名
        static string _PresenININAME;//プレゼン初期設定ファイル名
        static string _RetouchPath;//レタッチ場所
        static string _RetouchEXENAME;//レタッチ実行ファイル名


        /// <summary>
        /// INIファイル名
        /// </summary>
        public static string INI_NAME
        {
            get
            {
                return "Sys_Config.ini";
            }
        }



        /// <summary>
        /// INIパス
        /// </summary>
        public static string INI_USERPATH
        {
            get
            {
                // Roaming per-user path, for example %APPDATA%\NormelorFileManeger\Sys_Config.ini.
                // Renaming the folder or file would stop existing user settings from being found.
                return System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) + @"\NormelorFileManeger\" + Config.INI_NAME;
            }
        }
        /// <summary>
        /// RIKCAD場所
        /// </summary>
        public static string RikcadPath
        {
            get { return Config._RikcadPath; }
            set { Config._RikcadPath = value; }
        }
        /// <summary>
        /// RIKCAD実行ファイル名
        /// </summary>
        public static string RikcadEXENAME
        {
            get { return Config._RikcadEXENAME; }
            set { Config._RikcadEXENAME = value; }
        }
        /// <summary>
        /// RIKCADTPLファイル名
        /// </summary>
        public static string RikcadTPLPath
        {
            get { return Config._RikcadTPLPath; }
            set { Config._RikcadTPLPath = value; }
        }
        /// <summary>
        /// RIKCAD初期設定ファイル名
        /// </summary>
        public static string RikcadININAME
        {
            get { return Config._RikcadININAME; }
            set { Config._RikcadININAME = value; }
        }

        /// <summary>
        /// RIKCAD標準初期設定ファイル名
        /// </summary>
        public static string RikcadDefININAME
        {
            get { return Config._RikcadDefININAME; }
            set { Config._RikcadDefININAME = value; }
        }
        
        /// <summary>
        /// プレゼン場所
        /// </summary>
        public static string PresenPath
        {
            get { return Config._PresenPath; }
            set { Config._PresenPath = value; }
        }
        /// <summary>
        /// プレゼン実行ファイル名
        /// </summary>
        public static string PresenEXENAME
        {
            get { return Config._PresenEXENAME; }
            set { Config._PresenEXENAME = value; }
        }

        /// <summary>
        /// プレゼン初期設定ファイル名
        /// </summary>
        public static string PresenININAME
        {
            get { return Config._PresenININAME; }
            set { Config._PresenININAME = value; }
        }
        /// <summary>
        /// レタッチ場所
        /// </summary>
        public static string RetouchPath
        {
            get { return Config._RetouchPath; }
            set { Config._RetouchPath = value; }
        }
        /// <summary>
        /// レタッチ実行ファイル名
        /// </summary>
        public static string RetouchEXENAME
        {
            get { return Config._RetouchEXENAME; }
            set { Config._RetouchEXENAME = value; }
        }
        #endregion
        
        #region 検索パス名
        //フリーチェック保存項目用
        public static string[] Freechk = new string[10];
        #endregion

        #region ソート
        /// <summary>
        /// Both start at 0, and the setters store any int without a range check.
        /// </summary>
        static int _ComparerColumn;
        static int _ComparerOrder;
        public static int ComparerColumn
        {
            get { return _ComparerColumn; }
            set { _ComparerColumn = value; }
        }
        public static int ComparerOrder
        {
            get { return _ComparerOrder; }
            set { _ComparerOrder = value; }
        }
        #endregion

    }
}
