/*
 * Holds the sender address, sender display name and SMTP client that profile notification mails
 * are sent with.
 */
using System.Net.Mail;

namespace SolveVel.Base
{
    public class EmailNotificationInfo
    {
        #region Properties
        public string EmailFromAddress { get; internal set; }
        public string EmailFromName { get; internal set; }
        public SmtpClient MailClient { get; internal set; }
        #endregion //Properties
    }
}
