using DraveVel;
using Xunit;

namespace DraveVel.Tests
{
    // The rules RecognitionEngine.FormatAddedText applies to a dictated phrase (the engine itself needs
    // Windows speech recognition, so the rules are called directly).
    public class FormatRulesTests
    {
        [Fact]
        public void EmptyText_StartsASentence()
        {
            Assert.Equal("Hello world.", FormatRules.FormatText("", "", "hello world"));
        }

        [Theory]
        [InlineData("It works.")]
        [InlineData("Really?")]
        public void AfterSentenceEnd_AddsSpaceAndCapital(string pre)
        {
            Assert.Equal(" Hello world.", FormatRules.FormatText(pre, "", "hello world"));
        }

        [Fact]
        public void AfterWord_AddsSpaceOnly()
        {
            Assert.Equal(" hello world", FormatRules.FormatText("I said", "", "hello world"));
        }

        [Fact]
        public void AfterSpaceMidSentence_AddsNothing()
        {
            Assert.Equal("hello world", FormatRules.FormatText("I said ", "", "hello world"));
        }

        [Fact]
        public void BeforeWord_MidSentence_AddsTrailingSpace()
        {
            Assert.Equal("hello world ", FormatRules.FormatText("I said ", "again", "hello world"));
        }

        [Fact]
        public void BeforeWord_AtSentenceStart_AddsPeriodAndSpace()
        {
            Assert.Equal("Hello world. ", FormatRules.FormatText("", "Again", "hello world"));
        }

        [Fact]
        public void BeforeFullStop_AddsNoPeriod()
        {
            Assert.Equal("Hello world", FormatRules.FormatText("", ". Again", "hello world"));
        }

        [Fact]
        public void SingleLetter_KeepsItsCase()
        {
            Assert.Equal("a.", FormatRules.FormatText("", "", "a"));
        }
    }
}
