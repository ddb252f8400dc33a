/*
 * Options for handling a duplicate phone type, read through ImportProfileBase.Phones. They are
 * plain fields with nothing here relating one value to another.
 */
using System;

namespace SolveVel.Base.Import.ProfileSettings
{
    public class Phones
    {
        #region Constituent - Phones (Duplicate Phone Type)
        /// <summary>
        /// DupePhoneType starts at Ignore, the first member.
        /// </summary>
        public enum EDupePhoneType
        {
            Ignore,
            Update,
            CreateAttribute,
            LoopMethod,
            AddAsNew
        }
        /// <summary>
        /// Both attribute ids are 0 until set.
        /// </summary>
        private int _dupePhoneTypeAttribID;
        private int _dupePhoneTypeAttribIDUpdate;
        private EDupePhoneType _dupePhoneType;
        private bool _dupePhoneTypeMoveOld;
        private bool _phoneEmail_Ignore_Notification;
        /// <summary>
        /// Separate from the AddAsNew member of EDupePhoneType; nothing here keeps the two in step.
        /// </summary>
        private bool _dupePhoneTypeAddAsNew;
        public int DupePhoneTypeAttribID
        {
            get { return _dupePhoneTypeAttribID; }
            set { _dupePhoneTypeAttribID = value; }
        }
        public int DupePhoneTypeAttribIDUpdate
        {
            get { return _dupePhoneTypeAttribIDUpdate; }
            set { _dupePhoneTypeAttribIDUpdate = value; }
        }
        public EDupePhoneType DupePhoneType
        {
            get { return _dupePhoneType; }
            set { _dupePhoneType = value; }
        }
        public bool DupePhoneTypeMoveOld
        {
            get { return _dupePhoneTypeMoveOld; }
            set { _dupePhoneTypeMoveOld = value; }
        }
        /// <summary>
        /// False until set, like the other flags here.
        /// </summary>
        private bool _treatAsExceptionWhenPrimaryPhoneAlreadyExists;
        public bool AddPhoneTypes { get; set; }
        public bool FindLowerPhoneTypes { get; set; }
        public bool PhoneEmail_Ignore_Notification
        {
            get { return _phoneEmail_Ignore_Notification; }
            set { _phoneEmail_Ignore_Notification = value; }
        }
        public bool DupePhoneTypeAddAsNew
        {
            get { return _dupePhoneTypeAddAsNew; }
            set { _dupePhoneTypeAddAsNew = value; }
        }
        public bool TreatAsExceptionWhenPrimaryPhoneAlreadyExists
        {
            get { return _treatAsExceptionWhenPrimaryPhoneAlreadyExists; }
            set { _treatAsExceptionWhenPrimaryPhoneAlreadyExists = value; }
        }
        #endregion
    }
}
