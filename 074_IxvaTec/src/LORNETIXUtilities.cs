/*
 * Static helpers that convert string, integer and Guid arrays and lists, join array elements into
 * text, create a random machine id, and check numeric id strings.
 */
using System;
using System.Collections.Generic;
using System.ServiceModel;
using System.ServiceModel.Channels;
using System.Web;

using Microsoft.Win32;

#pragma warning disable 0618

namespace IxvaTec
{
    public class LORNETIXUtilities
    {
		public static int[] StringArrayToIntArray (
			string[] i_StringArray
			)
		{
            int count = i_StringArray.Length;
			int[] retval = new int[count];

			for (int i = 0; i < count; i++)
			{
				// Convert.ToInt32 turns a null entry into 0 and throws on text that is not a
				// number.
				retval[i] = Convert.ToInt32 (i_StringArray[i]);
			}

			return retval;
		}

		public static Guid[] StringArrayToGuidArray (
			string[] i_StringArray
			)
		{
			int count = i_StringArray.Length;
			Guid[] guidArray = null;

			// An empty input array returns null, not an empty array. A badly formed string makes
			// the Guid constructor throw.
			if (count > 0)
			{
				guidArray = new Guid[count];

				for (int i = 0; i < count; i++)
				{
					guidArray[i] = new Guid (i_StringArray[i]);
				}
			}

			return guidArray;
		}

		public static List<string> GuidListToStringList (
		List<Guid> i_GuidList
			)
		{
			List<string> strList = new List<string> ();

			// A null list gives an empty list rather than null.
			if (i_GuidList != null)
			{
				int count = i_GuidList.Count;	
				for (int i = 0; i < count; i++)
				{
					strList.Add (i_GuidList[i].ToString ());
				}
			}

			return strList;
		}
        
        public static string ArrayToString<T> (
            T[] i_Array
            )
        {
            string retval = "";

            if (i_Array != null)
            {
                int count = i_Array.Length;

                if (count > 0)
                {
                    // Elements are joined with single spaces, so {1, 2, 3} gives "1 2 3". A null
                    // or empty array gives "".
                    retval = i_Array[0].ToString ();

                    for (int i = 1; i < count; i++)
                    {
                        retval += " ";
                        retval += i_Array[i].ToString ();
                    }
                }
            }

            return retval;
        }

        public static string GetMachineUID ()
        {
            // Returns a new random GUID on each call, so two calls never give the same value.
            return Guid.NewGuid().ToString();
        }

		public static bool IsValidId (
			string id
			)
		{
			bool idIsValid = false;
			if (!String.IsNullOrEmpty (id))
			{
				int i;
				// An id is valid only if it parses as a positive int. For example, "7" passes,
				// while "0", "-3" and "abc" fail.
				if (Int32.TryParse (id, out i))
				{
					idIsValid = (i > 0);
				}
				else
				{
					idIsValid = false;
				}
			}
			return idIsValid;
		}
    }
}
