namespace SolveVel.Base.Authorization
{
    /// <summary>
    /// Base authorization class  for IOML profiles
    /// </summary>
    public class ProfileAuthorizationBase
    {
        /// <summary>
        /// Gets a value indicating whether this instance can run.
        /// </summary>
        /// <value><c>true</c> if this instance can run; otherwise, <c>false</c>.</value>
        public bool CanRun { get; internal set; }

        /// <summary>
        /// Gets a value indicating whether this instance can edit.
        /// </summary>
        /// <value><c>true</c> if this instance can edit; otherwise, <c>false</c>.</value>
        public bool CanEdit { get; internal set; }

        /// <summary>
        /// Gets a value indicating whether this instance can add.
        /// </summary>
        /// <value><c>true</c> if this instance can add; otherwise, <c>false</c>.</value>
        public bool CanAdd { get; internal set; }

        /// <summary>
        /// Gets a value indicating whether this instance can copy.
        /// </summary>
        /// <value><c>true</c> if this instance can copy; otherwise, <c>false</c>.</value>
        public bool CanCopy { get; internal set; }

        /// <summary>
        /// Gets a value indicating whether this instance can delete.
        /// </summary>
        /// <value><c>true</c> if this instance can delete; otherwise, <c>false</c>.</value>
        public bool CanDelete { get; internal set; }
    }
}
