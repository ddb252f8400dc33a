using System.Data.SqlClient;
using Eltelix.PIA.RE7.WELSANOR;
using SolveVel.Base.Dictionary;
using SolveVel.Base.Authorization;

namespace SolveVel.Base
{
    /// <summary>
    /// Interface for standard IOML session operations
    /// </summary>
    public interface IIOSession
    {
        /// <summary>
        /// Session of the Raiser's Edge API that this tool runs against.
        /// </summary>
        IBBSessionContext SessionContext { get; }

        /// <summary>
        /// Gets the read write SQL connection.
        /// </summary>
        /// <returns></returns>
        SqlConnection GetReadWriteSQLConnection();
        
        /// <summary>
        /// Gets the mail info.
        /// </summary>
        /// <value>The mail info.</value>
        EmailNotificationInfo MailInfo { get; }

        /// <summary>
        /// Gets the dictionary manager.
        /// </summary>
        /// <value>The dictionary manager.</value>
        DictionaryManager DictionaryManager { get; }
                                
        /// <summary>
        /// Gets the IOM log file location.
        /// </summary>
        /// <value>The IOM log file location.</value>
        string IOMLogFileLocation { get; }

        /// <summary>
        /// Gets the authorization class for working with IOM items.
        /// </summary>
        /// <value>The Authorization class.</value>
        IAuthorization Authorization { get; }
    }
}
