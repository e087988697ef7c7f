/*
 * Starts the Windows Forms app with visual styles and GDI+ text rendering as default, then runs
 * the main ribbon window until it closes.
 */
using System;
using System.Windows.Forms;

namespace PelnoTec
{
    static class Program
    {
        /// <summary>
        /// アプリケーションのエントリポイント
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new MainRibbonForm());
        }
    }
}
