/*
 * Names three tracking modes; None is zero, so an unset field of this type holds None.
 */
namespace LoudRTB {
	public enum LRTBTrackingMode { None, ByWord, ByLine }
}
