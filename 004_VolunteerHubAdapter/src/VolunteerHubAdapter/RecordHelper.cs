/*
 * Turns event registrations into flat records of named fields, one record per user registration.
 * The constructor pages through all events, keeps only the user registrations whose date falls
 * after the settings' last run date and up to its end run date, and drops any groups and events
 * left empty. It then pages through all user groups, but only when at least one event remains.
 * GetNextRecord walks events, groups and registrations with three cursor indexes and fetches each
 * registration's user. It builds the event, group, registration, user and form-answer fields, and
 * returns null once every registration has been returned.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using SolveVel.Base;
using VolunteerHubAdapter.Models;
using VolunteerHubApi = VolunteerHub.Data.Api;
using FormQuestionType = VolunteerHub.Data.Api.FormQuestionType;

namespace VolunteerHubAdapter
{
    internal class RecordHelper
    {
        private readonly VolunteerHubHelper _vhHelper;
        private readonly Settings _settings;
        /// <summary>
        /// After the constructor this holds only events that have at least one group with at least
        /// one registration in the date window.
        /// </summary>
        private List<Event> _events;
        /// <summary>
        /// Together with _userGroupIndex and _userIndex this forms the read position; GetNextRecord
        /// advances _userIndex and carries over into the next group and then the next event, like
        /// the digits of an odometer.
        /// </summary>
        private int _eventIndex;
        private int _userIndex;
        private int _userGroupIndex;
        private List<UserGroup> _userGroups;
        /// <summary>
        /// Set once by FilterRegistrations to the number of registrations that passed the date
        /// filter, which is exactly the number of non-null results GetNextRecord will give.
        /// </summary>
        private int _count;
        /// <summary>
        /// Holds the registration date behind the record most recently returned; records come in
        /// event and group order, so this is the date of the last one read, not the largest date
        /// seen.
        /// </summary>
        public DateTime LastRunDate;


        /// <summary>
        /// The order of these calls matters: FilterRegistrations needs the events loaded, and when
        /// no event survives the filter _userGroups stays null, which GetNextRecord never reaches
        /// because its first bounds check fails.
        /// </summary>
        public RecordHelper(VolunteerHubHelper vhHelper, Settings settings)
        {
            _vhHelper = vhHelper;
            _settings = settings;
            LoadEvents();
            FilterRegistrations();

            if (_events.Count > 0)
                LoadUserGroups();
        }

        public int Count { get { return _count; } }

        /// <summary>
        /// Example: one event with two groups holding 2 and 1 registrations yields positions
        /// (0,0,0), (0,0,1) and (0,1,0); after the third call _eventIndex becomes 1 and every later
        /// call returns null.
        /// </summary>
        public Record GetNextRecord()
        {
            Record record = null;
            if (_eventIndex < _events.Count)
            {
                var ev = _events[_eventIndex];

                if (_userGroupIndex < ev.UserGroupRegistrations.Count())
                {
                    var group = ev.UserGroupRegistrations[_userGroupIndex];
                    var userGroup = _userGroups.Find(g => g.UserGroupUid == group.UserGroupUid);

                    if (_userIndex < group.UserRegistrations.Count())
                    {
                        var userRegistration = group.UserRegistrations[_userIndex];
                        // The user is fetched once per record, so each call costs one lookup
                        // through the helper.
                        var user = _vhHelper.GetSpecificUser(userRegistration.UserUid);

                        LastRunDate = userRegistration.RegistrationDate;
                        record = LoadRecord(ev, userGroup, userRegistration, user);
                        _userIndex++;
                        // Indexes wrap only after the last item of a level, which works because
                        // filtering removed every empty group and event; an empty one would stall
                        // the walk on that position.
                        if (_userIndex == group.UserRegistrations.Count())
                        {
                            _userIndex = 0;
                            _userGroupIndex++;

                            if (_userGroupIndex == ev.UserGroupRegistrations.Count())
                            {
                                _userGroupIndex = 0;
                                _eventIndex++;
                            }
                        }
                    }
                }
            }

            return record;
        }

        private void LoadEvents()
        {
            _events = new List<Event>();
            int i = 0;

            var keepGoing = true;
            while (keepGoing)
            {
                // Events arrive in pages by index; a full page of 50 means more may follow, so 120
                // events take pages 0, 1 and 2 (50, 50, 20), and an exact multiple of 50 ends on
                // an empty page.
                List<Event> evs = _vhHelper.GetEvents(i);
                _events.AddRange(evs);

                if (evs.Count == 50)
                    i++;
                else
                    keepGoing = false;
            }
        }
        
        private void FilterRegistrations()
        {
            foreach (var ev in _events)
            {
                // Filter on user group registrations and number of user registrations created between dates
                foreach (var ugr in ev.UserGroupRegistrations)
                {
                    // The lower bound is strict and the upper bound inclusive, so a registration
                    // dated exactly at the end of one window is not counted again in a window that
                    // starts there.
                    ugr.UserRegistrations = 
                        (from u in ugr.UserRegistrations 
                         where u.RegistrationDate > _settings.LastRunDate 
                               && u.RegistrationDate <= _settings.EndRunDate 
                         select u).ToArray();

                    _count += ugr.UserRegistrations.Count();
                }

                // Load user group if it has one or more user registrations that match the created between dates criteria
                ev.UserGroupRegistrations =
                    (from ugr in ev.UserGroupRegistrations
                     where ugr.UserRegistrations.Count() > 0
                     select ugr).ToArray();
            }

            // Load event if it has one or more user group registrations
            _events = (from e in _events
                       where e.UserGroupRegistrations.Count() > 0
                       select e).ToList();
        }
        /// <summary>
        /// Pages through groups the same way as LoadEvents, 50 to a page, so GetNextRecord can
        /// match a registration's group UID against the full list.
        /// </summary>
        private void LoadUserGroups()
        {
            _userGroups = new List<UserGroup>();
            int i = 0;

            var keepGoing = true;
            while (keepGoing)
            {
                var userGroups = _vhHelper.GetGroups(i);
                _userGroups.AddRange(userGroups);

                if (userGroups.Count == 50)
                    i++;
                else
                    keepGoing = false;
            }
        }

        /// <summary>
        /// Fields are added in a fixed order, with the event, group, registration and user fields
        /// first, followed by the form answers.
        /// </summary>
        private Record LoadRecord(Event ev, UserGroup group, UserRegistration userRegistration, User user)
        {
            var fields = new List<Field>();

            // Event Fields
            fields.Add(new Field { Name = "EventID", Value = ev.EventUid });
            fields.Add(new Field { Name = "EventName", Value = ev.Name });
            fields.Add(new Field { Name = "EventShortDescription", Value = ev.ShortDescription });
            fields.Add(new Field { Name = "EventLongDescription", Value = ev.LongDescription });
            fields.Add(new Field { Name = "StartTime", Value = ev.StartTime });
            fields.Add(new Field { Name = "EndTime", Value = ev.EndTime });
            fields.Add(new Field { Name = "Location", Value = ev.Location});

            // User Group Registration Fields
            fields.Add(new Field { Name = "UserGroupName", Value = group.Name });
            fields.Add(new Field { Name = "UserGroupDescription", Value = group.Description });
           
            // User Registration Fields
            fields.Add(new Field { Name = "UserRegistrationDate", Value = userRegistration.RegistrationDate });
            fields.Add(new Field { Name = "UserRegistrationHours", Value = userRegistration.Hours });
            fields.Add(new Field { Name = "UserRegistrationDeleted", Value = userRegistration.Deleted });
            
            // User Fields
            fields.Add(new Field { Name = "UserId", Value = user.UserId });
            fields.Add(new Field { Name = "Username", Value = user.Username });

            // Only the questions of the organization's first form become fields. Each question is
            // matched to the user's answer by question UID, and an answer carrying an empty UID is
            // treated as missing.
            foreach (var question in _vhHelper.Organization.Forms[0].FormQuestions)
            {
                var answer = user.FormAnswers.FirstOrDefault(a => a.FormQuestionUId == question.FormQuestionUid);
                if (answer != null && answer.FormQuestionUId != Guid.Empty)
                    AddFieldsForAnswerType(fields, answer, question);
                else
                    AddBlankFieldsForAnswerType(fields, question);
            }

            return new Record(fields);
        }

        /// <summary>
        /// Mirrors the cases of AddFieldsForAnswerType, so an unanswered question yields the same
        /// field names as an answered one and records keep the same columns. Any question type not
        /// listed falls back to the string answer type.
        /// </summary>
        private void AddBlankFieldsForAnswerType(List<Field> fields, FormQuestion question)
        {
            switch (question.FormQuestionType)
            {
                case FormQuestionType.Address:
                    AddBlankFieldsToObject(fields, question, typeof(VolunteerHubApi.FormAnswerAddress));
                    break;

                case FormQuestionType.Boolean:
                    AddBlankFieldsToObject(fields, question, typeof(VolunteerHubApi.FormAnswerBoolean));
                    break;

                case FormQuestionType.Date:
                    AddBlankFieldsToObject(fields, question, typeof(VolunteerHubApi.FormAnswerDate));
                    break;

                case FormQuestionType.Integer:
                    AddBlankFieldsToObject(fields, question, typeof(VolunteerHubApi.FormAnswerInteger));
                    break;

                case FormQuestionType.Name:
                    AddBlankFieldsToObject(fields, question, typeof(VolunteerHubApi.FormAnswerName));
                    break;

                default:
                    AddBlankFieldsToObject(fields, question, typeof(VolunteerHubApi.FormAnswerString));
                    break;
            }
        }

        private void AddFieldsForAnswerType(List<Field> fields, VolunteerHubApi.FormAnswer answer, FormQuestion question)
        {
            switch (question.FormQuestionType)
            {
                case FormQuestionType.Address:
                    AddFieldsToObject(fields, answer, question.Name, typeof(VolunteerHubApi.FormAnswerAddress));
                    break;

                case FormQuestionType.Boolean:
                    AddFieldsToObject(fields, answer, question.Name, typeof(VolunteerHubApi.FormAnswerBoolean));
                    break;

                case FormQuestionType.Date:
                    AddFieldsToObject(fields, answer, question.Name, typeof(VolunteerHubApi.FormAnswerDate));
                    break;

                case FormQuestionType.Integer:
                    AddFieldsToObject(fields, answer, question.Name, typeof(VolunteerHubApi.FormAnswerInteger));
                    break;

                case FormQuestionType.Name:
                    AddFieldsToObject(fields, answer, question.Name, typeof(VolunteerHubApi.FormAnswerName));
                    break;

                default:
                    AddFieldsToObject(fields, answer, question.Name, typeof(VolunteerHubApi.FormAnswerString));
                    break;
            }
        }

        private void AddBlankFieldsToObject(List<Field> fields, FormQuestion question, Type type)
        {
            foreach (var prop in type.GetProperties())
            {
                // The question UID property is skipped case-insensitively. Each other property
                // becomes a field named after the question and the property, so a property City
                // under question Home becomes "Home - City" with an empty value.
                if (prop.Name.ToUpper() != "FormQuestionUid".ToUpper())
                    fields.Add(new Field { Name = string.Format("{0} - {1}", question.Name, prop.Name), Value = string.Empty });

            }
        }

        /// <summary>
        /// Properties are read through the given type. An answer of another type, such as a photos
        /// answer under the single Value column, gives blank values.
        /// </summary>
        private void AddFieldsToObject(List<Field> fields, VolunteerHubApi.FormAnswer answer, string questionName, Type type)
        {
            foreach (var prop in type.GetProperties())
            {
                // Each property value is read by reflection from the answer only when the answer
                // is an instance of the chosen type.
                if (prop.Name.ToUpper() != "FormQuestionUid".ToUpper())
                    fields.Add(new Field { Name = string.Format("{0} - {1}", questionName, prop.Name), Value = type.IsInstanceOfType(answer) ? prop.GetValue(answer, null) : string.Empty });
            }
        }
    }
}
