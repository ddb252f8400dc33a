/*
 * A named form holding the questions it asks.
 */
namespace VolunteerHubAdapter.Models
{
    public class Form
    {
        public FormQuestion[] FormQuestions { get; set; }

        public string Name { get; set; }
    }
}
