using System;
using System.Collections.Generic;
using Newtonsoft.Json;

namespace SolveVel.Base.Dictionary
{
    /// <summary>
    /// A standard value plus the input texts that map to it; when RegEx is set, each match value is
    /// a pattern and Name is the replacement text.
    /// </summary>
    public class ReplacementValue : IComparable<ReplacementValue>, IDisposable
    {
        private string _name;
        /// <summary>
        /// Gets or sets the name.
        /// </summary>
        /// <value>
        /// The name.
        /// </value>
        public string Name
        {
            get
            {
                return _name;
            }
            set
            {
                // The first assignment, and assigning an unchanged name, skip the uniqueness
                // checks, so a freshly built value can be named freely.
                if ((_name != null) && (value != _name))
                {
                    // A value's name may not also be one of its own match values.
                    _matchValues.CheckMatchExists(value);
                    if (this.Dictionary != null)
                    {
                        // Only checked once the value belongs to a dictionary; before that only
                        // its own match values are checked.
                        this.Dictionary.ReplacementValues.CheckReplacementExists(value);
                    }
                }

                _name = value;
            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether [reg ex].
        /// </summary>
        /// <value>
        /// 	<c>true</c> if [reg ex]; otherwise, <c>false</c>.
        /// </value>
        public bool RegEx
        {
            get;
            set;
        }

        private Matches _matchValues;

        /// <summary>
        /// Set by Replacements when the value is added; null until then.
        /// </summary>
        internal LanroriaDictionary Dictionary { get; set; }

        /// <summary>
        /// Initializes a new instance of the <see cref="ReplacementValue"/> class.
        /// </summary>
        public ReplacementValue()
        {
            // The match list holds this value as its owner so it can check new match values
            // against the name.
            _matchValues = new Matches(this);
        }

        /// <summary>
        /// Gets the match values.
        /// </summary>
        /// <value>
        /// The match values.
        /// </value>
        public Matches MatchValues
        { 
            get
            {
                return _matchValues;
            }
        }

        /// <summary>
        /// Display only, kept out of JSON so it is not written or read back as data.
        /// </summary>
        [JsonIgnore]
        public string DescriptiveName
        {
            get
            {
                string name = this.Name;
                // A null name stays null here; only an empty name shows as the blank marker.
                if (name == string.Empty)
                {
                    name = "-- BLANK --";
                }
                if (this.RegEx)
                {
                    name += " ᴿᵉᵍᴱˣ";
                }
                return name;
            }
        }

        /// <summary>
        /// Returns a <see cref="System.String"/> that represents this instance.
        /// </summary>
        /// <returns>
        /// A <see cref="System.String"/> that represents this instance.
        /// </returns>
        public override string ToString()
        {
            return this.Name;
        }

        #region IComparable<ReplacementValue> Members

        /// <summary>
        /// Compares the current object with another object of the same type.
        /// </summary>
        /// <param name="other">An object to compare with this object.</param>
        /// <returns>
        /// A value that indicates the relative order of the objects being compared. The return value has the following meanings: Value Meaning Less than zero This object is less than the <paramref name="other"/> parameter.Zero This object is equal to <paramref name="other"/>. Greater than zero This object is greater than <paramref name="other"/>.
        /// </returns>
        public int CompareTo(ReplacementValue other)
        {
            // Null sorts first, since any value compares greater than it.
            if (other == null)
            {
                return 1;
            }

            // Ordinal comparison is not used; this follows the current culture, and a null Name on
            // this instance throws.
            return this.ToString().CompareTo(other.ToString());
        }

        #endregion
        #region IDisposable Members

        /// <summary>
        /// Performs application-defined tasks associated with freeing, releasing, or resetting unmanaged resources.
        /// </summary>
        public void Dispose()
        {
            // Only clears the match values; the value stays in any dictionary it was added to.
            if (_matchValues != null)
            {
                _matchValues.Clear();
            }
        }

        #endregion
    }
}
