/*
 * Tests several library parts by drawing them or round-tripping their data and checking the
 * results. BarGraph markers are checked by rendering the control off screen and reading single
 * pixels. TextBox clamping is checked under the German culture. Xml's string and stream conversion
 * is checked alone, and again together with XmlSerializer on the multiswitch settings. Rounded
 * regions are checked with IsVisible at points inside and outside the cut corners.
 */
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Threading;
using System.Xml.Serialization;
using MivoTix.SoftwareSettings;
using Xunit;

namespace MivoTix.Tests
{
    public class LibraryTests
    {
        /// <summary>
        /// Draws the whole control into a fresh bitmap of its own size on each call, so a change to
        /// the bar between calls shows in the next sample.
        /// </summary>
        static Color Paint(BarGraph bar, int x, int y)
        {
            using (var bmp = new Bitmap(bar.Width, bar.Height))
            {
                bar.DrawToBitmap(bmp, new Rectangle(0, 0, bar.Width, bar.Height));
                return bmp.GetPixel(x, y);
            }
        }

        [Fact]
        public void BarGraphPaintsVisibleMarkerAtItsPosition()
        {
            // 40x100, marker strip 25 % = the right 10 px; marker at 50 of 0..100 -> y 50
            var bar = new BarGraph { Size = new Size(40, 100), MarkerWidth = 25, Value = 20, BarInnerColor = Color.White };
            bar.Marker1.MarkerPos = 50;
            bar.Marker1.MarkerColor = Color.Red;
            // x 37 lies in the marker strip, which is the right 10 px (x 30..39) of the 40 px
            // width. The test expects no red there until MarkerView is set.
            Assert.NotEqual(Color.Red.ToArgb(), Paint(bar, 37, 50).ToArgb());
            bar.Marker1.MarkerView = true;
            Assert.Equal(Color.Red.ToArgb(), Paint(bar, 37, 50).ToArgb());
            // Only the marker's own row is red; y 30 is 20 px away from the marker at y 50.
            Assert.NotEqual(Color.Red.ToArgb(), Paint(bar, 37, 30).ToArgb());
            Assert.NotEqual(Color.Red.ToArgb(), Paint(bar, 20, 50).ToArgb()); // bar area stays bar

            // horizontal 100x40: the strip is the 10 px under the bar, marker at x 70
            bar.BarAusrichtung = BarGraph.Ausrichtung.Horizontal;
            bar.Size = new Size(100, 40);
            bar.Marker1.MarkerPos = 70;
            // In the 100 px width, position 70 of 0..100 maps to x 70, and y 37 lies in the bottom
            // strip (y 30..39).
            Assert.Equal(Color.Red.ToArgb(), Paint(bar, 70, 37).ToArgb());
            Assert.NotEqual(Color.Red.ToArgb(), Paint(bar, 40, 37).ToArgb());
            Assert.NotEqual(Color.Red.ToArgb(), Paint(bar, 70, 20).ToArgb());
        }

        [Fact]
        public void TextBoxClampsNumbersAndTakesTextForTextType()
        {
            var old = Thread.CurrentThread.CurrentCulture;
            // de-DE writes a comma as the decimal separator, hence "50,0". The finally block
            // restores the thread's culture.
            Thread.CurrentThread.CurrentCulture = new CultureInfo("de-DE"); // as StartUp sets it
            try
            {
                var box = new TextBox { Min = 5, Max = 50, Digits = 1, InputType = NumEditType.Double };
                box.Value = 80;
                // 80 is above Max 50, so it is clamped to 50. Digits 1 then formats it with one
                // decimal place.
                Assert.Equal(50, box.Value);
                Assert.Equal("50,0", box.Text);
                box.Value = -3;
                Assert.Equal("5,0", box.Text);
                box.Text = "abc"; // not a number: dropped
                Assert.Equal("5,0", box.Text);

                box.InputType = NumEditType.TimeInput; // alias of Text
                box.Text = "00:10:00";
                // For this input type, setting a number is expected to leave the text as it is.
                box.Value = 20;
                Assert.Equal("00:10:00", box.Text);
            }
            finally { Thread.CurrentThread.CurrentCulture = old; }
        }

        [Fact]
        public void XmlStringStreamRoundTrip()
        {
            var xml = new Xml();
            var ms = xml.StringToMemoryStream("<a>ä</a>");
            // The text has 8 characters, but ä takes two bytes in UTF-8, so the stream holds 9
            // bytes; a BOM would add 3 more.
            Assert.Equal(9, ms.Length); // UTF-8, no BOM
            Assert.Equal("<a>ä</a>", xml.MemoryStreamToString(ms));
            Assert.Equal("", xml.MemoryStreamToString(xml.StringToMemoryStream(null)));
        }

        [Fact]
        public void SoftwareSettingsSurviveXmlRoundTrip()
        {
            // as frm_multiswitch_Rev141 saves and loads its profile
            var s = new CMultiswitchSoftwareSettings { ReadTime = 7, ScriptPath = @"C:\skripte\ä.vb" };
            s.Key3Settings.MakroExecute = true;
            s.Key3Settings.MakroIndex = 4;
            var ser = new XmlSerializer(typeof(CMultiswitchSoftwareSettings));
            var ms = new MemoryStream();
            ser.Serialize(new StreamWriter(ms), s);
            // Rewinds to the start so that MemoryStreamToString reads everything the serializer
            // wrote.
            ms.Position = 0;
            var xml = new Xml();
            string text = xml.MemoryStreamToString(ms);

            // The text goes back to bytes and is read as UTF-8, so the ä in ScriptPath has to
            // survive both conversions.
            var back = (CMultiswitchSoftwareSettings)ser.Deserialize(
                new StreamReader(xml.StringToMemoryStream(text), System.Text.Encoding.UTF8));
            Assert.Equal(7, back.ReadTime);
            Assert.Equal(@"C:\skripte\ä.vb", back.ScriptPath);
            Assert.True(back.Key3Settings.MakroExecute);
            Assert.Equal(4, back.Key3Settings.MakroIndex);
            // Key1 was never set and keeps its default, so the values stay on Key3 and are not
            // moved to another key.
            Assert.False(back.Key1Settings.MakroExecute);
        }

        [Fact]
        public void RoundedRectangleRegionCutsCorners()
        {
            var r = new RoundedRectangleRegion();
            var rect = new RectangleF(0, 0, 100, 40);
            Region round = r.GetRoundedRect(rect, 10);
            // The point (1,1) is about 12.7 from the corner arc's centre (10,10), which is more
            // than the radius 10, so it is cut away.
            Assert.False(round.IsVisible(1, 1));
            Assert.True(round.IsVisible(50, 1));
            Assert.True(round.IsVisible(1, 20));
            Assert.True(r.GetRoundedRect(rect, 0).IsVisible(1, 1));
            // The radius 20 is half of the 40 px height, so the ends are semicircles. The point
            // (3,3) is about 24 from the centre (20,20), which is more than 20.
            Region capsule = r.GetRoundedRect(rect, 20); // radius >= half height
            Assert.False(capsule.IsVisible(3, 3));
            Assert.True(capsule.IsVisible(20, 20));
            // A 40x40 capsule is a circle of radius 20 around (20,20). The point (3,37) is about
            // 24 away from that centre, so it lies outside.
            Assert.False(r.GetCapsule(new RectangleF(0, 0, 40, 40)).IsVisible(3, 37));
        }
    }
}
