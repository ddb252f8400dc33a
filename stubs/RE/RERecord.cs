// Stand-in for the RE7 host's constituent records: the record object behind CRecord, its
// addresses and phones read from the stand-in session's data file, and the host's constituent
// window, here a plain window listing the record's fields, addresses and phones.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;

namespace Eltelix.PIA.RE7.WELSANOR
{
    /// <summary>
    /// Load finds the constituent by its "id" entry and builds its 1-based address collection, and
    /// each address builds its phone collection when it is made. Fields, Addresses and
    /// PreferredAddress throw a COMException until Load has run. Every field is looked up in the
    /// item's dictionary under the enum member's name less its prefix. The form needs CRecord set
    /// before ShowForm, which writes each record field, each address's fields and each phone's type
    /// and number into a read-only text box, shown modally or not.
    /// </summary>
    public sealed class CRecordClass : CRecord
    {
        private REStandInSession _session;
        private IDictionary<string, object> _record;
        private CConstitAddressesClass _addresses;

        public void Init(ref IBBSessionContext sc)
        {
            _session = REStandInSession.Of(sc);
        }

        public void Load(int lRecordID, bool bReadOnly = false)
        {
            _record = _session.Constituents.FirstOrDefault(c => Convert.ToInt32(c["id"]) == lRecordID)
                ?? throw new COMException("There is no constituent record with the id " + lRecordID + ".");
            _addresses = new CConstitAddressesClass(REStandInSession.Items(_record, "addresses")
                .Select(a => (CConstitAddress)new CConstitAddressClass(a)).ToList());
        }

        [IndexerName("Fields")]
        public object this[ERECORDSFields lField] => REStandInSession.Field(Loaded(), lField, "eRECORDS_");

        public CConstitAddresses Addresses
        {
            get { Loaded(); return _addresses; }
        }

        /// <summary>
        /// The first address flagged preferred; an empty address when none is.
        /// </summary>
        public CConstitAddress PreferredAddress
        {
            get
            {
                Loaded();
                for (int i = 1; i <= _addresses.Count; i++)
                {
                    if (Equals(_addresses.Item(i)[ECONSTIT_ADDRESSFields.eADDRESS_PREFERRED], true))
                        return _addresses.Item(i);
                }
                return new CConstitAddressClass(new Dictionary<string, object>());
            }
        }

        public void CloseDown()
        {
            _record = null;
            _addresses = null;
            _session = null;
        }

        private IDictionary<string, object> Loaded()
        {
            return _record ?? throw new COMException("The record is not loaded.");
        }
    }

    /// <summary>
    /// A 1-based collection, as the host's collections are.
    /// </summary>
    public class REStandInItems<T>
    {
        private readonly List<T> _items;

        internal REStandInItems(List<T> items)
        {
            _items = items;
        }

        public int Count => _items.Count;

        public T Item(object vIndex)
        {
            return _items[Convert.ToInt32(vIndex) - 1];
        }
    }

    public sealed class CConstitAddressesClass : REStandInItems<CConstitAddress>, CConstitAddresses
    {
        internal CConstitAddressesClass(List<CConstitAddress> items) : base(items) { }
    }

    public sealed class CConstitAddressClass : CConstitAddress
    {
        private readonly IDictionary<string, object> _address;

        internal CConstitAddressClass(IDictionary<string, object> address)
        {
            _address = address;
            Phones = new CConstitAddressPhonesClass(REStandInSession.Items(address, "phones")
                .Select(p => (CConstitAddressPhone)new CConstitAddressPhoneClass(p)).ToList());
        }

        [IndexerName("Fields")]
        public object this[ECONSTIT_ADDRESSFields lField] => REStandInSession.Field(_address, lField, "eADDRESS_");

        public CConstitAddressPhones Phones { get; }
    }

    public sealed class CConstitAddressPhonesClass : REStandInItems<CConstitAddressPhone>, CConstitAddressPhones
    {
        internal CConstitAddressPhonesClass(List<CConstitAddressPhone> items) : base(items) { }
    }

    public sealed class CConstitAddressPhoneClass : CConstitAddressPhone
    {
        private readonly IDictionary<string, object> _phone;

        internal CConstitAddressPhoneClass(IDictionary<string, object> phone)
        {
            _phone = phone;
        }

        [IndexerName("Fields")]
        public object this[ECONSTIT_ADDRESS_PHONEFields lField] => REStandInSession.Field(_phone, lField, "eADDRESS_PHONE_");
    }

    public sealed class CConstituentFormClass : CConstituentForm
    {
        private Form _form;

        public void Init(ref IBBSessionContext sc)
        {
            REStandInSession.Of(sc);
        }

        public CRecord CRecord { get; set; }

        public void ShowForm(bool bModal = false)
        {
            if (CRecord == null)
                throw new COMException("The form has no record to show.");
            _form = new Form
            {
                Text = "Constituent: " + CRecord[ERECORDSFields.eRECORDS_SORT_NAME],
                Width = 480,
                Height = 420,
                StartPosition = FormStartPosition.CenterScreen
            };
            _form.Controls.Add(new TextBox
            {
                Multiline = true,
                ReadOnly = true,
                ScrollBars = ScrollBars.Both,
                Dock = DockStyle.Fill,
                Text = Describe(CRecord)
            });
            if (bModal)
                _form.ShowDialog();
            else
                _form.Show();
        }

        public void CloseDown()
        {
            _form?.Close();
            _form?.Dispose();
            _form = null;
            CRecord = null;
        }

        private static string Describe(CRecord record)
        {
            var text = new StringBuilder();
            foreach (ERECORDSFields field in Enum.GetValues(typeof(ERECORDSFields)))
                text.AppendLine(field.ToString().Substring("eRECORDS_".Length) + ": " + record[field]);
            for (int i = 1; i <= record.Addresses.Count; i++)
            {
                CConstitAddress address = record.Addresses.Item(i);
                text.AppendLine();
                foreach (ECONSTIT_ADDRESSFields field in Enum.GetValues(typeof(ECONSTIT_ADDRESSFields)))
                    text.AppendLine(field.ToString().Substring("eADDRESS_".Length) + ": " + address[field]);
                for (int p = 1; p <= address.Phones.Count; p++)
                    text.AppendLine("PHONE: " + address.Phones.Item(p)[ECONSTIT_ADDRESS_PHONEFields.eADDRESS_PHONE_TYPE]
                        + " " + address.Phones.Item(p)[ECONSTIT_ADDRESS_PHONEFields.eADDRESS_PHONE_NUMBER]);
            }
            return text.ToString();
        }
    }
}
