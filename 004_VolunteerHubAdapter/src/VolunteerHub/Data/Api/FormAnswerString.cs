namespace VolunteerHub.Data.Api
{
    /// <summary>
    /// An organization question string question.
    /// </summary>
    public class FormAnswerString : FormAnswer
    {
        /// <summary>
        /// Gets or sets the value of the question.
        /// </summary>
        /// <value>The value of the answer.</value>
        public string Value { get; set; }
    }

	/// <summary>
	/// An answer to an organization photo question.
	/// </summary>
	public class FormAnswerPhotos : FormAnswer
	{
		/// <summary>
		/// Gets or sets the photos.
		/// </summary>
		/// <value>The photos.</value>
		public PhotosAnswerPhoto[] Photos { get; set; }
	}
}
