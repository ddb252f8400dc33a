/*
 * Options for how imported actions are matched, read through ImportProfileBase.Action.
 */
using System;

namespace SolveVel.Base.Import.ProfileSettings
{
    public class Action
    {
        public enum eActionSearchOptions
        {
            AddNew,
            StatusType,
            CategoryType,
            CategoryStatus,
            StatusDate,
            CategoryDate,
            TypeDate,
            CategoryTypeDate
        }

        /// <summary>
        /// Never initialized, so it defaults to AddNew, the first member.
        /// </summary>
        private eActionSearchOptions _actionSearchOption;
        public eActionSearchOptions ActionSearchOption
        {
            get { return _actionSearchOption; }
            set { _actionSearchOption = value; }
        }
        public EAttributeRule Action_Attribute_OnePerOption { get; set; }
        public EAttributeRule Action_Attribute_AllOtherOption { get; set; }


    }
}
