/*
 * Holds a user's identity, names, login, password, email, active flag and role. All shorter
 * constructors chain to the nine-argument one and fill in the fields they lack. Users sort by last
 * name, then first name, and ToString hides the password.
 */
using System;

namespace IxvaTec
{
	public class LORNETIXUser : IComparable
	{
		/// <summary>
		/// The login is also used as the display name. Names, password and email stay null, and the
		/// user is active.
		/// </summary>
		public LORNETIXUser(
			string aID,
			string aLogin, 
			LORNETIXRoleType aRole) 
			: this (aID, null, null, aLogin, aLogin, null, null, true, aRole)
		{

		}

		/// <summary>
		/// These chained overloads copy the login into DisplayUsername and default the role to
		/// Student. Email is an empty string unless given.
		/// </summary>
		public LORNETIXUser(
			string aID,
			string aFirstName, 
			string aLastName, 
			string aLogin, 
			string aPassword) 
			: this (aID, aFirstName, aLastName, aLogin, aLogin, aPassword, "", true, LORNETIXRoleType.Student)
		{

		}

		public LORNETIXUser(
			string aID,
			string aFirstName, 
			string aLastName, 
			string aLogin, 
			string aPassword, 
			bool aActive) 
			: this (aID, aFirstName, aLastName, aLogin, aLogin, aPassword, "", aActive, LORNETIXRoleType.Student)
		{

		}

		public LORNETIXUser(
			string aID,
			string aFirstName, 
			string aLastName, 
			string aLogin, 
			string aPassword, 
			string aEmail, 
			bool aActive) 
			: this (aID, aFirstName, aLastName, aLogin, aLogin, aPassword, aEmail, aActive, LORNETIXRoleType.Student)
		{

		}

		public LORNETIXUser(
			string aID,
			string aFirstName, 
			string aLastName, 
			string aLogin, 
			string aPassword, 
			string aEmail, 
			bool aActive, 
			LORNETIXRoleType aRole) 
			: this (aID, aFirstName, aLastName, aLogin, aLogin, aPassword, aEmail, aActive, aRole)
		{

		}

		/// <summary>
		/// This is the only constructor that lets DisplayUsername differ from Login.
		/// </summary>
		public LORNETIXUser(
			string aID,
			string aFirstName, 
			string aLastName, 
			string aDisplayUsername,
			string aLogin, 
			string aPassword, 
			string aEmail, 
			bool aActive, 
			LORNETIXRoleType aRole)
		{
			UserID = aID;
			FirstName = aFirstName;
			LastName = aLastName;
			DisplayUsername = aDisplayUsername;
			Login = aLogin;
			Password = aPassword;
			Email = aEmail;
			Active = aActive;
			Role = aRole;
		}

		public string UserID { get; set; }

		public string FirstName { get; set; }

		public string LastName { get; set; }

		public string DisplayUsername { get; set; }

		public string Login { get; set; }

		public string Password { get; set; }

		public string Email { get; set; }

		public bool Active { get; set; }

		public LORNETIXRoleType Role { get; set; }

		/// <summary>
		/// Orders by LastName, then FirstName when last names are equal. For example, Lee/Ann sorts
		/// before Lee/Bob. A null name sorts before a non-null one, and an argument of any other
		/// type throws ArgumentException.
		/// </summary>
		public int CompareTo (Object i_otherUser)
		{
			if (i_otherUser is LORNETIXUser)
			{
				LORNETIXUser otherUser = (LORNETIXUser)i_otherUser;
				if (string.Equals (LastName, otherUser.LastName))
				{
					return string.Compare (FirstName, otherUser.FirstName);
				}
				else
				{
					return string.Compare (LastName, otherUser.LastName);
				}
			}
			else
			{
				throw new ArgumentException ("object is not a LORNETIXUser");
			}
		}

		public override string ToString()
		{
			// A non-empty password prints as eight asterisks and an empty or null one prints
			// blank, so neither the text nor its length is shown.
			return string.Format (
				"LoginName: {0}"
				+ " / Password: {1}"
				+ " / Role: {2}"
				+ " / FN: {3}"
				+ " / LN: {4}"
				+ " / Email: {5}"
				+ " / UserID: {6}",
				Login,
				(string.IsNullOrEmpty (Password) ? "" : "********"),
				Role,
				FirstName,
				LastName,
				Email,
				UserID
				);
		}
	}
}
