namespace VolunteerHub.Data.Api
{
    /// <summary>
    /// An answer to an organization address question.
    /// </summary>
    public class FormAnswerAddress : FormAnswer
    {
        public string Address1 { get; set; }

        public string Address2 { get; set; }

        public string City { get; set; }

        public string State { get; set; }

        public string PostalCode { get; set; }
    }
}
