// Stand-in for the RE7 host's queries: the query list, one query and its result set, read from
// the stand-in session's data file (queries: id, SHORT_NAME, QUERY_TYPE, columns and rows; column
// 0 is the system id of the row's record), and the host's search screen, here a plain window that
// lists the queries to pick from.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace Eltelix.PIA.RE7.WELSANOR
{
    /// <summary>
    /// Both query classes take the session through Init, and the list also builds each query object
    /// straight from the session and one of its query entries, indexing from 1. A query object
    /// makes its QuerySet on first use and drops it whenever LoadByField picks another query. That
    /// set must have OpenQuerySet called before FieldCount, FieldName, EOF or Fieldvalue, which
    /// throw a COMException otherwise. Fieldvalue takes a column name or a numeric index, and
    /// MoveNext stops at EOF. The search screen gathers search types and lists queries only when
    /// eQueries is among them, keeping the picked query behind SelectedID and SelectedDataObject.
    /// </summary>
    public sealed class CQueryObjectsClass : CQueryObjects
    {
        private REStandInSession _session;

        public void Init(ref IBBSessionContext sc)
        {
            _session = REStandInSession.Of(sc);
        }

        public int Count => _session.Queries.Count;

        public CQueryObject Item(object vIndex)
        {
            return new CQueryObjectClass(_session, _session.Queries[Convert.ToInt32(vIndex) - 1]);
        }

        public void CloseDown()
        {
            _session = null;
        }
    }

    public sealed class CQueryObjectClass : CQueryObject, IBBDataObject
    {
        private REStandInSession _session;
        private IDictionary<string, object> _query;
        private CQuerySetClass _querySet;

        public CQueryObjectClass() { }

        internal CQueryObjectClass(REStandInSession session, IDictionary<string, object> query)
        {
            _session = session;
            _query = query;
        }

        public void Init(ref IBBSessionContext sc)
        {
            _session = REStandInSession.Of(sc);
        }

        /// <summary>
        /// Loads the query whose short name is vValue, the one unique field of a query.
        /// </summary>
        public void LoadByField(bbQueryUniqueFields lField, object vValue)
        {
            _query = _session.Queries.FirstOrDefault(q => Equals(REStandInSession.Field(q, EQUERIES2Fields.eQUERIES_SHORT_NAME, "eQUERIES_"), Convert.ToString(vValue)))
                ?? throw new COMException("There is no query named '" + vValue + "'.");
            _querySet = null;
        }

        [IndexerName("Fields")]
        public object this[EQUERIES2Fields lField] =>
            REStandInSession.Field(_query ?? throw new COMException("The query is not loaded."), lField, "eQUERIES_");

        public CQuerySet QuerySet => _querySet ?? (_querySet = new CQuerySetClass(_query));

        internal int Id => Convert.ToInt32(_query["id"]);

        public void CloseDown()
        {
            _querySet?.CloseDown();
            _querySet = null;
            _query = null;
            _session = null;
        }
    }

    public sealed class CQuerySetClass : CQuerySet
    {
        private readonly IDictionary<string, object> _query;
        private List<string> _columns;
        private object[] _rows;
        private int _row;

        internal CQuerySetClass(IDictionary<string, object> query)
        {
            _query = query;
        }

        public void OpenQuerySet()
        {
            if (_query == null)
                throw new COMException("The query is not loaded.");
            _columns = ((object[])_query["columns"]).Select(Convert.ToString).ToList();
            _rows = (object[])_query["rows"];
            _row = 0;
        }

        public int FieldCount => Open()._columns.Count;

        public string FieldName(int lIndex)
        {
            return Open()._columns[lIndex];
        }

        public object Fieldvalue(object vField)
        {
            if (EOF)
                throw new COMException("The query set has no current row.");
            int index = vField is string name ? _columns.IndexOf(name) : Convert.ToInt32(vField);
            if (index < 0)
                throw new COMException("The query has no field '" + vField + "'.");
            return ((object[])_rows[_row])[index];
        }

        public bool EOF => Open()._row >= _rows.Length;

        public void MoveNext()
        {
            if (!EOF)
                _row++;
        }

        public void CloseDown()
        {
            _columns = null;
            _rows = null;
        }

        private CQuerySetClass Open()
        {
            return _rows != null ? this : throw new COMException("The query set is not open.");
        }
    }

    /// <summary>
    /// Lists the queries when eQueries is among its search types; the picked query becomes
    /// SelectedDataObject and its id SelectedID (0 when nothing was picked).
    /// </summary>
    public sealed class REStandInSearchScreen : IBBSearchScreen
    {
        private REStandInSession _session;
        private readonly List<bbSearchTypes> _searchTypes = new List<bbSearchTypes>();
        private readonly Dictionary<bbSearchTypes, bool> _allowAddNew = new Dictionary<bbSearchTypes, bool>();
        private CQueryObjectClass _selected;

        public void Init(ref IBBSessionContext sc)
        {
            _session = REStandInSession.Of(sc);
        }

        public void AddSearchType(bbSearchTypes lSearchType, ref object[] MoreSearchTypes)
        {
            _searchTypes.Add(lSearchType);
            foreach (object searchType in MoreSearchTypes ?? new object[0])
                _searchTypes.Add((bbSearchTypes)Convert.ToInt32(searchType));
        }

        public void ClearSearchTypes()
        {
            _searchTypes.Clear();
        }

        [IndexerName("AllowAddNew")]
        public bool this[bbSearchTypes SearchType]
        {
            get { return _allowAddNew.TryGetValue(SearchType, out bool allow) && allow; }
            set { _allowAddNew[SearchType] = value; }
        }

        public bool ShowSearchForm()
        {
            _selected = null;
            var queries = _searchTypes.Contains(bbSearchTypes.eQueries) ? _session.Queries : new List<IDictionary<string, object>>();
            using (var form = new Form { Text = "Search for a query", Width = 420, Height = 360, StartPosition = FormStartPosition.CenterScreen })
            {
                var list = new ListBox { Dock = DockStyle.Fill };
                foreach (var query in queries)
                    list.Items.Add(REStandInSession.Field(query, EQUERIES2Fields.eQUERIES_SHORT_NAME, "eQUERIES_"));
                var open = new Button { Text = "Open", DialogResult = DialogResult.OK, Dock = DockStyle.Bottom };
                var cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Dock = DockStyle.Bottom };
                list.DoubleClick += (s, e) => form.DialogResult = DialogResult.OK;
                form.Controls.AddRange(new Control[] { list, open, cancel });
                form.AcceptButton = open;
                form.CancelButton = cancel;
                if (form.ShowDialog() != DialogResult.OK || list.SelectedIndex < 0)
                    return false;
                _selected = new CQueryObjectClass(_session, queries[list.SelectedIndex]);
                return true;
            }
        }

        public int SelectedID => _selected?.Id ?? 0;

        public IBBDataObject SelectedDataObject => _selected;

        public void CloseDown()
        {
            _selected = null;
            _session = null;
        }

        public bool AllowOpenAsList { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public bbSearchTypes DefaultSearchType { set => throw new NotImplementedException(); }
        public int GetSearchQueryID(int lUserID, bbSearchTypes SearchType, ref string sQueryName) => throw new NotImplementedException();
        public bbDataObjConstants SelectedDataObjectConstant => throw new NotImplementedException();
        public void SetSearchQueryID(int lUserID, bbSearchTypes SearchType, int lQID) => throw new NotImplementedException();
        public bbSearchScreenOption SelectedOption => throw new NotImplementedException();
        public bbSearchTypes SelectedSearchType => throw new NotImplementedException();
        public void set_CustomProperty(string sPropertyName, object PropertyValue) => throw new NotImplementedException();
        public object get_CustomProperty(string sPropertyName) => throw new NotImplementedException();
        public string SearchSQL(ref int lNonIDFieldCount) => throw new NotImplementedException();
        public void GLAddAcctType(bbGLAcctTypes AcctType, ref object[] MoreGLAcctTypes) => throw new NotImplementedException();
        public void GLAddAcctCategory(bbGLAcctCategories AcctCategory, ref object[] MoreGLAcctCategories) => throw new NotImplementedException();
        public bool SearchOnLoad { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public void ExcludeIDsADD(int lID, bbSearchTypes SearchType) => throw new NotImplementedException();
        public void ExcludeIDsClear(bbSearchTypes SearchType) => throw new NotImplementedException();
        public RecordFinderLimits LimitFlags { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public string GetSearchDataProgID(bbSearchTypes lst) => throw new NotImplementedException();
        public void ResetSearchToDefaults(int lUserID, bbSearchTypes lst) => throw new NotImplementedException();
        public bool BuildSearchSQL(ref object oSQL, ref object oQhdr, ref string SQLstmt, bool bIgnoreAskFields, ref object AskFieldsCollection) => throw new NotImplementedException();
        public void GetSQLComponents(bbSearchTypes lSearchType, int lSearchQID, ref object oSqlStmt, ref object oQueryHeader) => throw new NotImplementedException();
        public string SelectedIDAlpha() => throw new NotImplementedException();
    }
}
