/*
 * Converts between positive integer ids and GUID-shaped strings that carry the id in their last
 * ten characters, and back again.
 */
using System;

namespace IxvaTec
{
	public static class LORNETIXExtensionMethods
	{
		public static string IntegerIDToGuidString (
			this int id
			)
		{
			string s = Guid.Empty.ToString ();
			if (id > 0)
			{
				// The id is zero-padded to ten digits after the fixed prefix. For example, 42
				// gives "00000000-0000-0000-0000-000000000042", which is 36 characters long. Zero
				// or negative ids give the empty GUID.
				s = String.Format ("00000000-0000-0000-0000-00{0}", id.ToString ("0000000000"));
			}
			return s;
		}

		public static string IntegerIDStringToGuidString (
			this string intStr
			)
		{
			int id;
			if (!Int32.TryParse (intStr, out id))
			{
				id = 0;
			}
			return IntegerIDToGuidString (id);
		}

		public static string GuidStringToIntegerIDString (
			this string guidStr
			)
		{
			return GuidStringToIntegerID (guidStr).ToString ();
		}

		public static int GuidStringToIntegerID (
			this string guidStr
			)
		{
			int id = 0;
			if (guidStr.Length == 36)
			{
				// Only the last ten characters are parsed, so the example above yields 42. Hex
				// letters or a value above Int32.MaxValue fail to parse and give 0.
				if (!Int32.TryParse (guidStr.Substring (guidStr.Length - 10), System.Globalization.NumberStyles.Integer, null, out id))
				{
					id = 0;
				}
			}
			return id;
		}
	}
}
