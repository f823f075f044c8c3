using System;
using System.IO;
using System.Windows.Forms;
using Xunit;

namespace Babelize.Tests
{
    public class BabelizeTests
    {
        private static string Shipped(string name) =>
            Path.Combine(Path.GetDirectoryName(typeof(BabelizeTests).Assembly.Location), "English", name);

        [Fact]
        public void GetMessage_ReadsTheCalculatorCatalogue_AndGivesEmptyForAMissingNumber()
        {
            var babel = new BabelizeCS.BabelizeCS();
            string errors = "";
            Assert.True(babel.loadMessages(Shipped("CalcMsg.txt"), ref errors), errors);
            Assert.Equal(".", babel.getMessage(1081));
            Assert.Equal(0, short.Parse(babel.getMessage(99)));   // the calculator reads it with CShort
            Assert.Equal("total interest paid ", babel.getMessage(1577));  // trailing space kept
            Assert.Equal("", babel.getMessage(9999));
        }

        [Fact]
        public void LoadMessages_ListsLinesItCannotRead()
        {
            string file = Path.GetTempFileName();
            File.WriteAllLines(file, new[] { "5=five", "no number here" });
            var babel = new BabelizeCS.BabelizeCS();
            string errors = "";
            Assert.False(babel.loadMessages(file, ref errors));
            Assert.Contains("(2)", errors);
            Assert.Equal("five", babel.getMessage(5));
            File.Delete(file);
        }

        [Fact]
        public void InjectBounds_MovesTheNamedControlOfTheNamedFormOnly()
        {
            string file = Path.GetTempFileName();
            File.WriteAllText(file, "<UIBounds><Bounds Form=\"frmA\" Control=\"cmdOK\" Left=\"10\" Width=\"90\"/>" +
                "<Bounds Form=\"frmB\" Control=\"cmdOK\" Left=\"50\"/></UIBounds>");
            var babel = new BabelizeCS.BabelizeCS();
            babel.loadUIBounds(file);
            using (var form = new Form { Name = "frmA" })
            {
                var panel = new Panel();
                var ok = new Button { Name = "cmdOK", Bounds = new System.Drawing.Rectangle(1, 2, 3, 4) };
                panel.Controls.Add(ok);
                form.Controls.Add(panel);
                babel.InjectBoundsIntoWinForm(form);
                Assert.Equal(new System.Drawing.Rectangle(10, 2, 90, 4), ok.Bounds);
            }
            File.Delete(file);
        }

        [Fact]
        public void LocalizationFolder_IsTheDefaultWhenTheRegistryNamesNone()
        {
            Assert.Equal("English", new BabelizeCS.BabelizeCS().GetLocalizationShortFolderNameFromRegistry("No Such App " + Guid.NewGuid()));
        }
    }
}
