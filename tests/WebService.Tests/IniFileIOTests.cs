using System.IO;
using Xunit;

namespace WebService.Tests
{
    public class IniFileIOTests
    {
        [Fact]
        public void ReadsCustomerServiceCodeAndWritesThroughKernel32()
        {
            string file = Path.GetTempFileName();
            File.WriteAllText(file, "[Installed]\r\nCustomerServiceCode=\"AB12-XY-9876\"\r\n[Other]\r\nKey=1\r\n");
            IniFileIO.IniFileIO ini = new IniFileIO.IniFileIO { IniFileName = file };
            Assert.Equal("AB12-XY-9876", ini.GetProfileItem("Installed", "CustomerServiceCode"));

            Assert.True(ini.SetProfileItem("Installed", "PatchLevel", "443"));
            Assert.True(ini.DeleteProfileItem("Other", "Key"));
            IniFileIO.IniFileIO again = new IniFileIO.IniFileIO { IniFileName = file };
            Assert.Equal("443", again.GetProfileItem("Installed", "PatchLevel"));
            Assert.Equal("AB12-XY-9876", again.GetProfileItem("Installed", "CustomerServiceCode"));
            Assert.Null(again.GetProfileItem("Other", "Key"));
        }
    }
}
