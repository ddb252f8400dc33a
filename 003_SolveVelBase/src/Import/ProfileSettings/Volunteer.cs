/*
 * Holds volunteer import options. Each [Flags] enum lists the fields of one kind of volunteer
 * record, and a property of that type holds any combination of them. AlwaysAdd is the zero value
 * in each enum, meaning no field is selected. The nine plain match properties default to
 * AlwaysAdd. The job assignment, job and job record options start with one field set, and
 * JobAssignmentMatch_Add starts true. The remaining members hold timesheet batch choices and job
 * attribute rules.
 */
using System;

namespace SolveVel.Base.Import.ProfileSettings
{
    public class Volunteer
    {
        /// <summary>
        /// Members are distinct powers of two, so they combine with bitwise OR; for example,
        /// FromDate | Day is 5. HasFlag(AlwaysAdd) is true for every value, so test for AlwaysAdd
        /// by comparing the value to zero.
        /// </summary>
        [Flags]
        public enum AvailabilityMatchOption
        {
            AlwaysAdd = 0,
            FromDate = 1,
            ToDate = 2,
            Day = 4,
            StartTime = 8,
            EndTime = 16
        }
        [Flags]
        public enum AwardMatchOption
        {
            AlwaysAdd = 0,
            Award = 1,
            Date = 2,
            PresentedWith = 4,
            PresentedBy = 8,
            Comments = 16
        }
        [Flags]
        public enum ChecklistMatchOption
        {
            AlwaysAdd = 0,
            Item = 1,
            DateRequested = 2,
            DateCompleted = 4,
            Letter = 8,
            Comments = 16
        }
        /// <summary>
        /// Seven fields, the highest being 64, so setting all of them gives 127.
        /// </summary>
        [Flags]
        public enum CourseMatchOption
        {
            AlwaysAdd = 0,
            Name = 1,
            StartDate = 2,
            EndDate = 4,
            Instructor = 8,
            Certification = 16,
            Expires = 32,
            Comments = 64
        }
        [Flags]
        public enum InterestMatchOption
        {
            AlwaysAdd = 0,
            Interest = 1
        }
        [Flags]
        public enum JobAssignmentMatchOption
        {
            AlwaysAdd = 0,
            Name = 1,
            Category = 2,
            Position = 4,
            Type = 8
        }
        /// <summary>
        /// Eight fields, the highest being 128, so setting all of them gives 255.
        /// </summary>
        [Flags]
        public enum JobRecordMatchOption
        {
            AlwaysAdd = 0,
            Job = 1,
            Position = 2,
            Category = 4,
            Type = 8,
            StartDate = 16,
            EndDate = 32,
            Organization = 64,
            Event = 128
        }
        [Flags]
        public enum MedicalMatchOption
        {
            AlwaysAdd = 0,
            Description = 1,
            Date = 2,
            Comments = 4
        }
        [Flags]
        public enum NeedMatchOption
        {
            AlwaysAdd = 0,
            Description = 1,
            Comments = 2
        }
        /// <summary>
        /// Six fields, so setting all of them gives 63.
        /// </summary>
        [Flags]
        public enum SkillMatchOption
        {
            AlwaysAdd = 0,
            Description = 1,
            SkillLevel = 2,
            LicenseType = 4,
            LicenseNumber = 8,
            Expires = 16,
            Comments = 32

        }
        [Flags]
        public enum TypeMatchOption
        {
            AlwaysAdd = 0,
            Type = 1,
            Status = 2,
            StartDate = 4,
            EndDate = 8,
            Reason = 16
        }

        /// <summary>
        /// These auto-properties start at zero, which is AlwaysAdd, until they are set.
        /// </summary>
        public TypeMatchOption TypeMatch { get; set; }
        public SkillMatchOption SkillMatch { get; set; }
        public CourseMatchOption CourseMatch { get; set; }
        public MedicalMatchOption MedicalMatch { get; set; }
        public NeedMatchOption NeedMatch { get; set; }
        public AvailabilityMatchOption AvailabilityMatch { get; set; }
        public InterestMatchOption InterestMatch { get; set; }
        public AwardMatchOption AwardMatch { get; set; }
        public ChecklistMatchOption ChecklistMatch { get; set; }

        /// <summary>
        /// Starts true, unlike an auto-property bool, which would start false.
        /// </summary>
        private bool _jobAssignmentMatch_Add = true;
        /// <summary>
        ///     Gets or sets a value indicating whether to add a new job assignment if the selected conditions are not met.
        /// </summary>
        public bool JobAssignmentMatch_Add
        {
            get
            {
                return _jobAssignmentMatch_Add;
            }
            set
            {
                _jobAssignmentMatch_Add = value;
            }
        }

        /// <summary>
        /// JobAssignmentMatch and JobMatch share one enum type but are separate values, and both
        /// default to Name (1).
        /// </summary>
        private JobAssignmentMatchOption _jobAssignmentMatch = JobAssignmentMatchOption.Name;
        public JobAssignmentMatchOption JobAssignmentMatch
        {
            get
            {
                return _jobAssignmentMatch;
            }
            set
            {
                _jobAssignmentMatch = value;
            }
        }

        private JobAssignmentMatchOption _jobMatch = JobAssignmentMatchOption.Name;
        public JobAssignmentMatchOption JobMatch
        {
            get
            {
                return _jobMatch;
            }
            set
            {
                _jobMatch = value;
            }
        }

        /// <summary>
        /// Defaults to Job (1), so one field is selected from the start.
        /// </summary>
        private JobRecordMatchOption _jobRecordMatch = JobRecordMatchOption.Job;
        public JobRecordMatchOption JobRecordMatch
        {
            get
            {
                return _jobRecordMatch;
            }
            set
            {
                _jobRecordMatch = value;
            }
        }
        /// <summary>
        /// AddJobs, UseTimesheetBatch and TimesheetBatchAppendDate start false, and
        /// TimesheetBatchDesc starts null.
        /// </summary>
        public bool AddJobs { get; set; }

        public bool UseTimesheetBatch { get; set; }
        public string TimesheetBatchDesc { get; set; }
        public bool TimesheetBatchAppendDate { get; set; }
        public EAttributeRule Job_Attribute_OnePerOption { get; set; }
        public EAttributeRule Job_Attribute_AllOtherOption { get; set; }
    }
}
