namespace VolunteerHub.Data.Api
{
    /// <summary>
	/// An answer that is a uploaded photo.
	/// </summary>
	public class PhotosAnswerPhoto
	{
		/// <summary>
		/// Gets or sets the photo id.
		/// </summary>
		/// <value>The photo id.</value>
		public int PhotoId { get; set; }

		/// <summary>
		/// Gets or sets the URL.
		/// </summary>
		/// <value>The URL.</value>
		public string Url { get; set; }
	}
}
