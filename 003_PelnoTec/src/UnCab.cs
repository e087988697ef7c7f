/*
 * Extracts a cabinet archive into a folder through the CAB32 library's command interface. It
 * checks in turn that the archive exists, that the library loads, that the library isn't already
 * busy and that it accepts the archive. It then builds one -x command line and treats a nonzero
 * return as failure.
 */
using System;
using System.IO;
using System.Runtime.InteropServices;

namespace PelnoTec
{
    class UnCab
    {
        // CAB32.DLL

        [DllImport("CAB32")]
        static extern ushort CabGetVersion();
        [DllImport("CAB32")]
        static extern bool CabGetRunning();
        [DllImport("CAB32", CharSet = CharSet.Ansi)]
        static extern bool CabCheckArchive(string szFileName, int iMode);
        [DllImport("CAB32")]
        static extern int Cab(int hwnd, string szCmdLine, string szOutput, int dwSize);
        [DllImport("CAB32")]
        static extern bool CabSetBackGroundMode(bool BackGroundMode);


        /// <summary>書庫を展開する</summary>
        public static void CabExtractArchive(string archiveFile, string extractDir)
        {
            if (!File.Exists(archiveFile))
                throw new ApplicationException("書庫ファイルが見つかりません");

            // DLLが展開されているか確認する
            try
            {
                // The first call into a missing DLL throws, and that becomes the message below.
                CabGetVersion();
            }
            catch
            {
                throw new ApplicationException("CAB32.DLLが見つかりません。");
            }

            // DLLが動作中かチェックする
            if (CabGetRunning())
                throw new ApplicationException("CAB32.DLLが動作中");

            // 対応書庫か確認する
            if (!CabCheckArchive(archiveFile, 0))
                throw new ApplicationException("対応書庫ではありません");

            //出力先ディレクトリの文字列の終端に\がない場合はつける
            if (archiveFile.IndexOf(' ') > 0)
                archiveFile = "\"" + archiveFile + "\"";
            // Example: archive C:\a b\x.cab and folder C:\out give the command -x "C:\a b\x.cab"
            // C:\out\ *. A path is quoted only when it has a space after its first character.
            if (!extractDir.EndsWith(@"\"))
                extractDir += @"\";
            if (extractDir.IndexOf(' ') > 0)
                extractDir = "\"" + extractDir + "\"";



            //解凍する
            int ret = Cab(0, string.Format("-x {0} {1} *", archiveFile, extractDir), null, 0);
            if (ret != 0)
                throw new ApplicationException("書庫の展開に失敗しました");
        }

    }
}
