using System;
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;
using Eltelix.PIA.RE7.WELSANOR;
using Xunit;

namespace Interop.Tests
{
    public class RE7ObjectsTests
    {
        [Fact]
        public void CreatableObjectsReachTheHost()
        {
            IBBSessionContext sc = new REStandInSession(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleData.json"));

            CRecord record = new CRecord();
            record.Init(ref sc);
            record.Load(101, true);
            Assert.Equal("Archer", record[ERECORDSFields.eRECORDS_SORT_NAME]);
            Assert.Equal("Business", record.Addresses.Item(2)[ECONSTIT_ADDRESSFields.eADDRESS_TYPE]);
            Assert.Equal("217-555-0191", record.PreferredAddress.Phones.Item(2)[ECONSTIT_ADDRESS_PHONEFields.eADDRESS_PHONE_NUMBER]);
            Assert.Throws<COMException>(() => record.Load(999));
            record.CloseDown();

            CQueryObject query = new CQueryObject();
            query.Init(ref sc);
            query.LoadByField(bbQueryUniqueFields.eQUERY_KEY_SHORT_NAME, "Major Prospects");
            query.QuerySet.OpenQuerySet();
            var ids = new List<object>();
            for (; !query.QuerySet.EOF; query.QuerySet.MoveNext())
                ids.Add(query.QuerySet.Fieldvalue("Specific Record"));
            Assert.Equal(new object[] { 101, 103 }, ids);
            query.CloseDown();

            REServices services = new REServices();
            services.Init(ref sc);
            var tables = (CCodeTablesServer)services.CreateServiceObject(bbServiceObjects.eCodeTablesServer);
            tables.Init(ref sc);
            var phoneTypes = (object[,])tables.CodeTableGetDataArray(ECodeTableNumbers.eCTConsPhoneTypeCodes, false, true);
            Assert.Equal(new object[] { "Business", "Fax", "Home", "Mobile" }, new[] { phoneTypes[1, 0], phoneTypes[1, 1], phoneTypes[1, 2], phoneTypes[1, 3] });
            services.CloseDown();
        }
    }
}
