/*
 * Counts running processes whose name contains the given text, using an ordinal, case-sensitive
 * substring match. A process whose name can't be read is skipped, and 0 means no match.
 */
using System;

namespace PelnoTec
{
    class  ProcessApp
    { 
        public int ProcessExists(string ProcessName)
        {
            System.Diagnostics.Process[] proc;

            int iRtn = 0;
            proc = System.Diagnostics.Process.GetProcesses();
            foreach (System.Diagnostics.Process p in proc)
            {
                try
                {
                    if (p.ProcessName.Contains(ProcessName))
                    {
                        iRtn++;
                        
                    };
                }
                catch
                {
                    continue;
                }
            }  

            return iRtn;
        }
    }
}
