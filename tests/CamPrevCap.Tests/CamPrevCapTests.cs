using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using Xunit;

namespace CamPrevCap.Tests
{
    // Runs against the stand-in camera of stubs/DirectShowLib, whose largest still mode is 1600x1200 MJPG.
    public class CamPrevCapTests
    {
        [Fact]
        public void TheCameraIsListed()
        {
            using (var cam = new CamPrevCap())
            {
                Assert.Equal(1, cam.numCamDevices());
                Assert.Equal("Stand-in Camera", cam.camName(0));
            }
        }

        [Fact]
        public void AcquireJPEG_WritesTheStillPicture()
        {
            string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".jpg");
            using (var cam = new CamPrevCap())
            {
                cam.SelectedDevice = 0;
                Assert.True(cam.AcquireJPEG(file));
            }
            using (var image = Image.FromFile(file))
            {
                Assert.Equal(ImageFormat.Jpeg, image.RawFormat);
                Assert.Equal(new Size(1600, 1200), image.Size);
            }
            File.Delete(file);
        }

        [Fact]
        public void AcquireTIFF_WritesTheStillPicture()
        {
            string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".tif");
            using (var cam = new CamPrevCap())
            {
                cam.SelectedDevice = 0;
                Assert.True(cam.AcquireTIFF(file));
            }
            using (var image = Image.FromFile(file))
            {
                Assert.Equal(ImageFormat.Tiff, image.RawFormat);
                Assert.Equal(new Size(1600, 1200), image.Size);
            }
            File.Delete(file);
        }
    }
}
