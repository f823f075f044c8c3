/*
 * Declares a single-method contract for checking the reading voice's language from an integer
 * argument.
 */
namespace LoudRTB {
	public interface IVoiceLangCheck {
		void CheckReadingVoiceLang(int stopData);
	}
}
