namespace TTSLib
{
	/// <summary>
	/// Implicit values run 0, 1 and 2. TTSPR_Information is set explicitly to 3, the same value it
	/// would get implicitly.
	/// </summary>
	public enum TTSPlayerPriorities
	{
		TTSPR_Interactive,
		TTSPR_VitalInformation,
		TTSPR_Reading,
		TTSPR_Information = 3,
		/// <summary>
		/// Reading a help text (025); the type library lists no such value, so it takes the next one.
		/// </summary>
		ttsPlayerHelp = 4
	}
}
