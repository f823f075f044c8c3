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

        [Fact]
        public void AcquireTIFF_AfterAJPEG_SavesANewFrame()
        {
            string jpg = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".jpg");
            string tif = Path.ChangeExtension(jpg, ".tif");
            using (var cam = new CamPrevCap())
            {
                cam.SelectedDevice = 0;
                Assert.True(cam.AcquireJPEG(jpg));
                Assert.True(cam.AcquireTIFF(tif));
            }
            // The stand-in's red bar moves 8 pixels a frame, so a new frame has it elsewhere.
            Assert.NotEqual(BarEnd(jpg), BarEnd(tif));
            File.Delete(jpg);
            File.Delete(tif);
        }

        // The last column of the red bar on the middle row.
        private static int BarEnd(string file)
        {
            using (var image = new Bitmap(file))
            {
                int x = image.Width - 1;
                while (x > 0 && image.GetPixel(x, image.Height / 2).R < 160)
                    x--;
                return x;
            }
        }
    }
}
