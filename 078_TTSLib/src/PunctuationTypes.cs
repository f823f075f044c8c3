/*
 * Each value is its own bit; pnDigits | pnQuotes gives 5.
 */
namespace TTSLib
{
	public enum PunctuationTypes
	{
		pnDigits = 1,
		pnSentence = 2,
		pnQuotes = 4,
		pnBrackets = 8,
		pnSpecial = 0x10,
		pnHighBitChars = 0x20
	}
}
