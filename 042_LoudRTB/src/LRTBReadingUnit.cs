/*
 * Names four reading granularities; ByLine is zero, so an unset value defaults to it.
 */
namespace LoudRTB {
	public enum LRTBReadingUnit { ByLine, BySentence, ByParagraph, ByDocument }
}
