/*
 * Tests that IniFileHandler keeps values in the user ini file that TestEnv gives each test.
 * Strings and integers written through it read back unchanged. Key names match regardless of case.
 * A missing key, section or file gives the empty default. Writing a key a second time replaces its
 * line instead of adding another.
 */
using System.IO;
using System.Linq;
using Xunit;

namespace PelnoTec.Tests
{
    /// <summary>
    /// The user Sys_Config.ini through IniFileHandler, at Config.INI_USERPATH as the program joins
    /// it; the profile functions behind it are the stand-in under stubs/ProfileIni.
    /// </summary>
    public class IniFileHandlerTests
    {
        [Fact]
        public void AWrittenValueIsReadBack()
        {
            using (TestEnv env = new TestEnv())
            {
                // The Japanese value checks that non-ASCII text survives the write and the read.
                env.Ini.setValueString("RIKCAD21", "AppPath", "/opt/リクカド");

                Assert.Equal("/opt/リクカド", env.Ini.getValueString("RIKCAD21", "AppPath"));
            }
        }

        [Fact]
        public void AKeyWrittenByTheDialogIsReadInAnotherCase()
        {
            using (TestEnv env = new TestEnv())
            {
                env.Ini.setValueString("Chk", "Chk01", "図面確認");

                // The key is written as Chk01 and read as chk01, so the lookup must ignore the
                // case of key names.
                Assert.Equal("図面確認", env.Ini.getValueString("Chk", "chk01"));
            }
        }

        [Fact]
        public void AMissingKeySectionOrFileGivesTheDefault()
        {
            using (TestEnv env = new TestEnv())
            {
                Assert.Equal("", env.Ini.getValueString("Common", "NoSuchKey"));
                Assert.Equal("", env.Ini.getValueString("NoSuchSection", "DataRoot"));
                // This handler points at a file that was never created, and it still returns the
                // default instead of failing.
                Assert.Equal("", new IniFileHandler(env.Home + "\\none.ini").getValueString("Common", "DataRoot"));
            }
        }

        [Fact]
        public void ASecondWriteReplacesTheFirst()
        {
            using (TestEnv env = new TestEnv())
            {
                env.Ini.setValueString("Common", "DataRoot", "/first");
                env.Ini.setValueString("Common", "DataRoot", "/second");

                Assert.Equal("/second", env.Ini.getValueString("Common", "DataRoot"));
                // Exactly one DataRoot= line must remain in the raw file, which shows the second
                // write overwrote the first.
                Assert.Single(File.ReadAllLines(env.IniPath).Where(l => l.StartsWith("DataRoot=")));
            }
        }

        [Fact]
        public void AnIntegerIsReadBack()
        {
            using (TestEnv env = new TestEnv())
            {
                // A negative number checks that the sign survives the round trip through the ini
                // text.
                env.Ini.setValueInt("ListViewSort", "ComparerColumn", -3);

                Assert.Equal(-3, env.Ini.getValueInt("ListViewSort", "ComparerColumn"));
            }
        }
    }
}
