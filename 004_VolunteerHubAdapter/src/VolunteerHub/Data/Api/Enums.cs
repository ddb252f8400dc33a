using System;

namespace VolunteerHub.Data.Api
{
    /// <summary>
	/// Indicates the various states available for form question editability.
	/// </summary>
	public enum Editability
	{
		/// <summary>
		/// Edits to form question are allowed by administrator and the user who entered answer.
		/// </summary>
		AdministratorsAndUsers,

		/// <summary>
		/// Edits to the form question are allowed by administrator only.
		/// </summary>
		AdministratorsOnly
	}

	/// <summary>
	/// Indicates the various states available for event query (/api/v1/events?query={EventsGetQuery}).
	/// </summary>
	public enum EventsGetQuery
	{
		/// <summary>
		/// Queries by version dictate that only events that have been modified since the client has last queried are returned.
		/// </summary>
		Version,

		/// <summary>
		/// Queries by time period select events during a time period for possible user registration.
		/// </summary>
		Time
	}

	/// <summary>
	/// Indicates the various states available for form queston tokens.
	/// </summary>
	public enum FormQuestionToken
	{
		/// <summary>
		/// Email allowed token.
		/// </summary>
		EmailAllowed,

		/// <summary>
		/// Emergency contact name token.
		/// </summary>
		EmergencyContactName,

		/// <summary>
		/// Emergency contact phone number token.
		/// </summary>
		EmergencyContactPhone,

		/// <summary>
		/// Pin code token.
		/// </summary>
		PinCode,

		/// <summary>
		/// SMS allowed token.
		/// </summary>
		SmsAllowed,

		/// <summary>
		/// User address token.
		/// </summary>
		UserAddress,

		/// <summary>
		/// User birthday token.
		/// </summary>
		UserBirthday,

		/// <summary>
		/// User email address token.
		/// </summary>
		UserEmailAddress,

		/// <summary>
		/// User fax token.
		/// </summary>
		UserFax,

		/// <summary>
		/// User gender tolken.
		/// </summary>
		UserGender,

		/// <summary>
		/// User home phone token.
		/// </summary>
		UserHomePhone,

		/// <summary>
		/// User mobile phone token.
		/// </summary>
		UserMobilePhone,

		/// <summary>
		/// User name token.
		/// </summary>
		UserName,

		/// <summary>
		/// User pager token.
		/// </summary>
		UserPager,

		/// <summary>
		/// User work phone token.
		/// </summary>
		UserWorkPhone
	}

	/// <summary>
	/// Indicates the various state available for organization form questions ({OrganizationFormQuestion}.FormQuestionType).
	/// </summary>
	public enum FormQuestionType
	{
		/// <summary>
		/// Address.
		/// </summary>
		Address,

		/// <summary>
		/// True/false.
		/// </summary>
		Boolean,

		/// <summary>
		/// Date.
		/// </summary>
		Date,

		/// <summary>
		/// Email address.
		/// </summary>
		EmailAddress,

		/// <summary>
		/// Header.
		/// </summary>
		Header,

		/// <summary>
		/// Integer.
		/// </summary>
		Integer,

		/// <summary>
		/// List.
		/// </summary>
		List,

		/// <summary>
		/// Name.
		/// </summary>
		Name,

		/// <summary>
		/// Phone number.
		/// </summary>
		PhoneNumber,

		/// <summary>
		/// Photos.
		/// </summary>
		Photos,

		/// <summary>
		/// Skill.
		/// </summary>
		Skill,

		/// <summary>
		/// String.
		/// </summary>
		String
	}

	/// <summary>
	/// Indicates the various states available for user query (/api/v1/users?query={UsersQuery}).
	/// </summary>
	public enum UsersGetQuery
	{
		/// <summary>
		/// Queries by last update date will only return users that have been update since the specified date.
		/// </summary>
		LastUpdate
	}

	/// <summary>
	/// Indicates the various states available for form question visibility.
	/// </summary>
	public enum Visibility
	{
		/// <summary>
		/// Visible to both administrators and users.
		/// </summary>
		AdministratorsAndUsers,

		/// <summary>
		/// Visible to administrators only.
		/// </summary>
		AdministratorsOnly
	}
}
