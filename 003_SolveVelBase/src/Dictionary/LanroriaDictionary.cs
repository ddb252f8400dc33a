using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;
using System.Xml.Serialization;
using Lanroria.RE.TextStream;

namespace SolveVel.Base.Dictionary
{
    /// <summary>
    /// A set of replacement values that turns input text into standard values, either by exact
    /// match or by regular expression.
    /// </summary>
    public class LanroriaDictionary : ITextStreamEntity
    {
        #region Properties

        /// <summary>
        /// Gets or sets the ID.
        /// </summary>
        /// <value>
        /// The ID.
        /// </value>
        public Guid ID
        {
            get;
            set;
        }

        /// <summary>
        /// Gets or sets the name.
        /// </summary>
        /// <value>
        /// The name.
        /// </value>
        public string Name
        {
            get;
            set;
        }

        /// <summary>
        /// Gets or sets the description.
        /// </summary>
        /// <value>
        /// The description.
        /// </value>
        public string Description
        {
            get;
            set;
        }

        /// <summary>
        /// Gets or sets the <see cref="DictionaryType"/>.
        /// </summary>
        /// <value>
        /// The type.
        /// </value>
        public DictionaryType Type
        {
            get;
            set;
        }

        private Replacements _replacementValues;
        /// <summary>
        /// Gets the replacement values.
        /// </summary>
        /// <value>
        /// The replacement values.
        /// </value>
        public Replacements ReplacementValues
        {
            get
            {
                return _replacementValues;
            }
        }

        #endregion

        #region Construction

        public LanroriaDictionary()
        {
            _replacementValues = new Replacements(this);
        }

        #endregion

        /// <summary>
        /// Exact matching ignores case; for example input "ny" with match value "NY" becomes that
        /// entry's Name. Regex entries then still run on the result.
        /// </summary>
        public void MatchText(ref string text)
        {
            // Uppercasing uses the current culture; a null text throws here.
            string tempText = text.ToUpper();
            // Only the first plain entry in list order wins; uniqueness of match values means at
            // most one can match.
            ReplacementValue v = _replacementValues.Where(r => (!r.RegEx && r.MatchValues.Any(m => m.ToUpper() == tempText))).FirstOrDefault();
            if (v != null)
            {
                text = v.Name;
            }
            
            // Runs even when no plain entry matched, so regex replacements also apply to unmatched
            // text.
            RunRegEx(ref text);
        }

        /// <summary>
        /// Each pattern replaces every occurrence, entries in list order, each seeing the output of
        /// the one before; patterns are case sensitive unless they say otherwise.
        /// </summary>
        public void RunRegEx(ref string text)
        {            
            foreach (var d in this.ReplacementValues)
            {
                if (d.RegEx)
                {
                    foreach (string m in d.MatchValues)
                    {
                        // An invalid pattern throws ArgumentException here, and $ in Name is read
                        // as a substitution token.
                        text = Regex.Replace(text, m, d.Name);
                    }
                }
            }
        }

        #region ITextStreamEntity members

        string ITextStreamEntity.ID
        {
            // The stream entity ID is the Guid in its default string form.
            get { return this.ID.ToString(); }
        }

        #endregion
    }
}
