namespace SolveVel.Base.Authorization
{
    /// <summary>
    /// Base authorization class for Destination authorization
    /// </summary>
    public class DestinationAuthorizationBase
    {
        /// <summary>
        /// Gets or sets a value indicating whether [is authorized].
        /// </summary>
        /// <value><c>true</c> if [is authorized]; otherwise, <c>false</c>.</value>
        public bool IsAuthorized { get; set; }
    }
}
