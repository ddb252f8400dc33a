using System;
using System.Data.SqlClient;
using System.Net.Mail;
using Eltelix.PIA.RE7.WELSANOR;
using Lanroria.RE.TextStream;
using SolveVel.Base.Authorization;
using SolveVel.Base.Dictionary;

namespace SolveVel.Base
{
    /// <summary>
    /// The session the host opens for the tool on its database session: the profiles and
    /// dictionaries are kept in that database's text streams.
    /// </summary>
    public class IOSession : IIOSession
    {
        private readonly string _connectionString;

        /// <param name="sessionContext">The host's database session.</param>
        /// <param name="importRights">What the user may do with import profiles.</param>
        /// <param name="exportRights">What the user may do with export profiles.</param>
        /// <param name="connectionString">The read write SQL connection string of the host database.</param>
        /// <param name="logFileLocation">Where the tool writes its log files.</param>
        /// <param name="emailFromAddress">The sender of the results mail.</param>
        /// <param name="emailFromName">The sender's display name; the address stands in when empty.</param>
        /// <param name="mailClient">The SMTP client that sends the results mail.</param>
        public IOSession(IBBSessionContext sessionContext, ProfileRights importRights, ProfileRights exportRights,
                         string connectionString = null, string logFileLocation = null,
                         string emailFromAddress = null, string emailFromName = null, SmtpClient mailClient = null)
        {
            if (sessionContext == null) { throw new ArgumentNullException("sessionContext"); }

            this.SessionContext = sessionContext;
            this.Authorization = new IOAuthorization(importRights, exportRights);
            this.MailInfo = new EmailNotificationInfo { EmailFromAddress = emailFromAddress, EmailFromName = emailFromName, MailClient = mailClient };
            this.IOMLogFileLocation = logFileLocation;
            this.DictionaryManager = new DictionaryManager(new TextStreamRepository<LanroriaDictionary>(sessionContext));
            _connectionString = connectionString;
        }

        public IBBSessionContext SessionContext { get; private set; }
        public EmailNotificationInfo MailInfo { get; private set; }
        public DictionaryManager DictionaryManager { get; private set; }
        public string IOMLogFileLocation { get; private set; }
        public IAuthorization Authorization { get; private set; }

        public SqlConnection GetReadWriteSQLConnection()
        {
            return new SqlConnection(_connectionString);
        }
    }
}
