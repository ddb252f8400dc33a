/*
 * Checks that objects created from the interop assembly reach the session host that
 * REStandInSession builds from a sample data file: a record loaded by ID with its addresses and
 * phones, the rows of a saved query, and a code table fetched through the services object. A
 * second test builds a form's event provider by reflection over a connection point defined here,
 * then checks that disposing the provider unadvises every sink it advised.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using Eltelix.PIA.RE7.WELSANOR;
using Xunit;

namespace Interop.Tests
{
    public class RE7ObjectsTests
    {
        [Fact]
        public void CreatableObjectsReachTheHost()
        {
            // The session is built from SampleData.json beside the test assembly, and the same sc
            // is passed by ref to every Init, so the record, the query, the services object and
            // the code table server all share it.
            IBBSessionContext sc = new REStandInSession(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleData.json"));

            CRecord record = new CRecord();
            record.Init(ref sc);
            record.Load(101, true);
            Assert.Equal("Archer", record[ERECORDSFields.eRECORDS_SORT_NAME]);
            Assert.Equal("Business", record.Addresses.Item(2)[ECONSTIT_ADDRESSFields.eADDRESS_TYPE]);
            Assert.Equal("217-555-0191", record.PreferredAddress.Phones.Item(2)[ECONSTIT_ADDRESS_PHONEFields.eADDRESS_PHONE_NUMBER]);
            // An ID that is not in the data surfaces as a COMException rather than as an empty
            // record.
            Assert.Throws<COMException>(() => record.Load(999));
            record.CloseDown();

            CQueryObject query = new CQueryObject();
            query.Init(ref sc);
            query.LoadByField(bbQueryUniqueFields.eQUERY_KEY_SHORT_NAME, "Major Prospects");
            // The query set is opened before the loop reads it; the loop then walks the rows with
            // MoveNext until EOF and collects one field from each row.
            query.QuerySet.OpenQuerySet();
            var ids = new List<object>();
            for (; !query.QuerySet.EOF; query.QuerySet.MoveNext())
                ids.Add(query.QuerySet.Fieldvalue("Specific Record"));
            // Assert.Equal compares the boxed values with Equals, so this passes only if
            // Fieldvalue returns int values, here 101 and 103.
            Assert.Equal(new object[] { 101, 103 }, ids);
            query.CloseDown();

            REServices services = new REServices();
            services.Init(ref sc);
            // CreateServiceObject returns an object that the test casts to CCodeTablesServer; that
            // server is given the session through its own Init before use.
            var tables = (CCodeTablesServer)services.CreateServiceObject(bbServiceObjects.eCodeTablesServer);
            tables.Init(ref sc);
            // The result is a two-dimensional array; the test reads the entries at first index 1
            // and second indexes 0 to 3, and expects them in alphabetical order.
            var phoneTypes = (object[,])tables.CodeTableGetDataArray(ECodeTableNumbers.eCTConsPhoneTypeCodes, false, true);
            Assert.Equal(new object[] { "Business", "Fax", "Home", "Mobile" }, new[] { phoneTypes[1, 0], phoneTypes[1, 1], phoneTypes[1, 2], phoneTypes[1, 3] });
            services.CloseDown();
        }

        /// <summary>
        /// A host form's connection point: each Advise gives the next cookie, each Unadvise is kept.
        /// </summary>
        private sealed class FormConnection : IConnectionPointContainer, IConnectionPoint
        {
            /// <summary>
            /// Cookies are recorded in the order Unadvise receives them, which lets the test check
            /// both which cookies come back and in what order.
            /// </summary>
            public readonly List<int> Unadvised = new List<int>();
            /// <summary>
            /// Counts Advise calls; because of the pre-increment, the first cookie is 1.
            /// </summary>
            private int _cookies;

            /// <summary>
            /// Returns itself for every interface ID, so all event interfaces of the form share one
            /// point and one cookie sequence.
            /// </summary>
            public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP) { ppCP = this; }
            public void Advise(object pUnkSink, out int pdwCookie) { pdwCookie = ++_cookies; }
            public void Unadvise(int dwCookie) { Unadvised.Add(dwCookie); }
            /// <summary>
            /// The remaining members throw NotSupportedException, so a provider that called any of
            /// them would fail the test.
            /// </summary>
            public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotSupportedException(); }
            public void GetConnectionInterface(out Guid pIID) { throw new NotSupportedException(); }
            public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { throw new NotSupportedException(); }
            public void EnumConnections(out IEnumConnections ppenum) { throw new NotSupportedException(); }
        }

        [Fact]
        public void DisposingAFormsEventProviderUnadvisesEverySink()
        {
            var form = new FormConnection();
            // The provider type is looked up by name in the assembly that holds CRecord. It is
            // built through its constructor that takes the connection point container, whether
            // that constructor is public or not.
            var provider = (__COrgToIndForm_Event)Activator.CreateInstance(
                typeof(CRecord).Assembly.GetType("Eltelix.PIA.RE7.WELSANOR.__COrgToIndForm_EventProvider"),
                BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic, null, new object[] { form }, null);
            // Each added handler is expected to advise one sink, so the two handlers receive
            // cookies 1 and 2.
            provider.add_RelationFormSaved(() => { });
            provider.add_AddCreatedConstituent((ref IBBTopObject individual) => { });

            ((IDisposable)provider).Dispose();

            // Disposing has to return both cookies in the order they were issued.
            Assert.Equal(new[] { 1, 2 }, form.Unadvised);
        }
    }
}
