using System;

namespace VolunteerHub.Data.Api
{
    /// <summary>
	/// An answer to a organization question.
	/// </summary>
	public class FormAnswer
	{
		/// <summary>
		/// Gets or sets the form question id for the organization question.
		/// </summary>
		/// <value>The form question id.</value>
		public Guid FormQuestionUId { get; set; }
	}

	/// <summary>
	/// An answer to a boolean question in the organization.
	/// </summary>
	public class FormAnswerBoolean : FormAnswer
	{
		/// <summary>
		/// Gets or sets the value of the answer.
		/// </summary>
		/// <value>The value of the answer.</value>
		public bool Value { get; set; }
	}

	/// <summary>
	/// An answer to an organization datetime question.
	/// </summary>
	public class FormAnswerDate : FormAnswer
	{
		/// <summary>
		/// Gets or sets the value of the answer.
		/// </summary>
		/// <value>The value of the answer.</value>
		public DateTime Value { get; set; }
	}

	/// <summary>
	/// An answer to an organization integer answer.
	/// </summary>
	public class FormAnswerInteger : FormAnswer
	{
		/// <summary>
		/// Gets or sets the value of the answer.
		/// </summary>
		public int Value { get; set; }
	}

	/// <summary>
	/// An answer to an organization name question.
	/// </summary>
	public class FormAnswerName : FormAnswer
	{
		/// <summary>
		/// Gets or sets the first name.
		/// </summary>
		/// <value>The first name.</value>
		public string FirstName { get; set; }

		/// <summary>
		/// Gets or sets the middle name.
		/// </summary>
		/// <value>The middle name.</value>
		public string MiddleName { get; set; }

		/// <summary>
		/// Gets or sets the last name.
		/// </summary>
		/// <value>The last name.</value>
		public string LastName { get; set; }
	}
}
