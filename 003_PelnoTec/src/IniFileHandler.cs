/*
 * Wraps the Windows private-profile functions so callers can read and write key values in one INI
 * file by section and key. An instance keeps just the file path, and each get or set call goes
 * straight to the kernel32 function with that path. Nothing is cached, so every read sees the file
 * as it is on disk. The path must be set through the constructor or filePath before the first
 * call.
 */
using System;
using System.Runtime.InteropServices;
using System.Text;

namespace PelnoTec
{
    class IniFileHandler
    {
        /// 格納した値を文字列で取得
        [DllImport("KERNEL32.DLL")]
        public static extern uint GetPrivateProfileString(
        string lpAppName,		//セクション名
        string lpKeyName,		//キー名
        string lpDefault,		//初期値
        StringBuilder lpReturnedString, //→データ格納用変数
        uint nSize,			//格納可能な最大文字数
        string lpFileName);		//ini ファイルの名前

        /// 格納した値をbyte配列で取得
        [DllImport("KERNEL32.DLL", EntryPoint = "GetPrivateProfileStringA")]
        public static extern uint GetPrivateProfileStringByByteArray(
        string lpAppName,		//セクション名
        string lpKeyName,		//キー名
        string lpDefault,		//初期値
        byte[] lpReturnedString,	//→データ格納用バッファ
        uint nSize,			//格納可能な最大数
        string lpFileName);		//ini ファイルの名前

        ///格納した値を、整数値で取得 (Win API)
        [DllImport("KERNEL32.DLL")]
        public static extern uint GetPrivateProfileInt(
        string lpAppName,	//セクション名
        string lpKeyName,	//キー名
        int nDefault,	//初期値
        string lpFileName); //ini ファイルの名前


        ///文字列の格納 (Win API)
        [DllImport("KERNEL32.DLL")]
        public static extern uint WritePrivateProfileString(
        string lpAppName,	//セクション名
        string lpKeyName,	//キー名
        string lpString,	//ヘ書き込むデータ
        string lpFileName);	//ini ファイルの名前

        /// <summary>
        /// One handler can be pointed at another file between calls by reassigning filePath, as
        /// RikcadConfig does when it moves from its settings file to the per-user INI.
        /// </summary>
        private string _filePath;

        /// <summary>
        /// INIファイルのパス
        /// </summary>
        public string filePath
        {
            get { return _filePath; }
            set { _filePath = value; }
        }
        public IniFileHandler(string filePath)
        {
            _filePath = filePath;
        }
        public IniFileHandler()
        {
        }


        //=================================================================================
        // 指定したセクションキーの値を文字列で取得
        //=================================================================================
        public string getValueString(string section, string key)
        {
            // The API copies at most capacity minus one characters and ends them with a null, so a
            // longer value comes back cut to 1023 characters. A missing key or file gives the
            // default "", the same as an empty value.
            StringBuilder retVal = new StringBuilder(1024);
            GetPrivateProfileString(section, key, "", retVal, Convert.ToUInt32(retVal.Capacity), _filePath);

            return retVal.ToString();
        }

        //=================================================================================
        // 指定したセクションキーの値を数値で取得
        //=================================================================================
        public int getValueInt(string section, string key)
        {
            // A missing key yields the default 0. The unchecked cast keeps the bits of the uint
            // result, so values above int.MaxValue come back negative instead of throwing.
            return unchecked((int)GetPrivateProfileInt(section, key, 0, _filePath));
        }

        //=================================================================================
        // 指定したセクションキーに値を数値で設定
        //=================================================================================
        public void setValueInt(string section, string key, int val)
        {
            setValueString(section, key, val.ToString());
        }

        //=================================================================================
        // 指定したセクションキーに値を文字列で設定
        //=================================================================================
        public void setValueString(string section, string key, string val)
        {
            // The API's return value is discarded, so a failed write goes unreported. setValueInt
            // also routes through here, writing the number as decimal text.
            WritePrivateProfileString(section, key, val, _filePath);
        }


    }
}
