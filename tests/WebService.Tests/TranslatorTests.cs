using System;
using System.Reflection;
using Translator;
using WebServiceProxy.FFProxy;
using Xunit;

namespace WebService.Tests
{
    public class TranslatorTests
    {
        [Fact]
        public void TranslatesAndListsLanguagesThroughTheService()
        {
            DALNELIOTranslator translator = new DALNELIOTranslator("tests", new FFProxy(StandIn.Service.FFUrl));
            string result = null, detected = null;
            Assert.True(translator.Translate("good morning", 0, 12, ref result, ref detected));
            Assert.Equal("bonjour", result);
            Assert.Equal("en", detected);

            Assert.False(translator.Translate("no such text", 9, 12, ref result, ref detected));
            Assert.Contains("No translation", result);

            Assert.Contains(Tuple.Create("fr", "French"), translator.GetAvailableLangIDs());
        }

        [Fact]
        public void ParseHtmlFindsTheResultBoxText()
        {
            MethodInfo parseResult = typeof(DALNELIOTranslator).GetMethod("ParseResult", BindingFlags.NonPublic | BindingFlags.Instance);
            string page = "<html><!-- x --><body><span id='other'>no</span>"
                + "<div class=\"box\" id=\"result_box\" dir=ltr>Hola &amp; adi&oacute;s<br>mundo</div><p>after</p></body></html>";
            Assert.Equal("Hola & adiós\nmundo", parseResult.Invoke(new DALNELIOTranslator(), new object[] { page }));
        }

        [Fact]
        public void ParseHtmlGivesValuelessAttributesNull()
        {
            ParseHTML parse = new ParseHTML { Source = "<input hidden type=text disabled>" };
            Assert.Equal('\0', parse.Parse());
            AttributeList tag = parse.GetTag();
            Assert.Null(tag["hidden"].Value);
            Assert.Null(tag["disabled"].Value);
        }
    }
}
