/*
 * One question on a form: its type, prompts, position and who may see or edit it.
 */
using System;

namespace VolunteerHubAdapter.Models
{
    public class FormQuestion
    {
        public VolunteerHub.Data.Api.Editability Editability { get; set; }
        public Guid FormQuestionUid { get; set; }
        /// <summary>
        /// MetaData uses this to pick the answer class that supplies column names; List, Photos and
        /// other unmapped types use FormAnswerString.
        /// </summary>
        public VolunteerHub.Data.Api.FormQuestionType FormQuestionType { get; set; }
        public string Name { get; set; }
        public int Ordinal { get; set; }
        public string Prompt { get; set; }
        public bool Required { get; set; }
        public string SubPrompt { get; set; }
        public VolunteerHub.Data.Api.FormQuestionToken[] Tokens { get; set; }
        public VolunteerHub.Data.Api.Visibility Visibility { get; set; }
    }
}
