/*
 * Describes one response message with a description, numeric code, entity type and entity id, and
 * formats it in long or short form.
 */
namespace IxvaTec
{
	public class LORNETIXMessageType
	{
		public LORNETIXMessageType()
			: this(null)
		{

		}

		/// <summary>
		/// Fills in defaults of code 0, entity type NA and EntityId "0". The parameterless
		/// constructor also comes through here, with a null description.
		/// </summary>
		public LORNETIXMessageType (string description)
			: this(description, 0, LORNETIXMessageTypeEntityType.NA, "0")
		{
		}

		public LORNETIXMessageType (
			string description,
			int code,
			LORNETIXMessageTypeEntityType entityType,
			string id)
		{
			Description = description;
			Code = code;
			EntityType = entityType;
			EntityId = id;
		}

		public int Code { get; set; }

		public string Description { get; set; }

		public string EntityId { get; set; }

		public LORNETIXMessageTypeEntityType EntityType { get; set; }

		public override string ToString()
		{
			return string.Format ("Desc: {0} / Code: {1} / EnitityType: {2} / EnitityID: {3}", Description, Code, EntityType, EntityId);
		}

		/// <summary>
		/// LORNETIXResponse.ToString uses this shorter form for each entry in its Errors list.
		/// </summary>
		public string ToShortString()
		{
			return string.Format ("Code: {0} / Desc: {1}", Code, Description);
		}
	}
}
