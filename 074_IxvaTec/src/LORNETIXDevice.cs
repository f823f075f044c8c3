namespace IxvaTec.LORNETIXDevice
{
	/// <summary>
	/// The device namespace that DradeTec imports. Nothing in the repo names a member of it yet;
	/// this type only makes the namespace exist in the assembly.
	/// </summary>
	internal static class LORNETIXDeviceNamespace
	{
	}
}
