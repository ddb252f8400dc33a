/*
 * Turns the import and export rights masks into permission objects. Each ProfileRights flag maps
 * to one boolean on a ProfileAuthorizationBase, and both objects are built once in the
 * constructor.
 */
using System;

namespace SolveVel.Base.Authorization
{
    /// <summary>
    /// What a user may do with one kind of profile.
    /// </summary>
    [Flags]
    public enum ProfileRights
    {
        None = 0,
        Run = 1,
        Edit = 2,
        Add = 4,
        Copy = 8,
        Delete = 16,
        /// <summary>
        /// Combines the five action bits: 1+2+4+8+16 = 31.
        /// </summary>
        All = Run | Edit | Add | Copy | Delete
    }

    /// <summary>
    /// The session's rights on import and export profiles.
    /// </summary>
    public class IOAuthorization : IAuthorization
    {
        public IOAuthorization(ProfileRights importRights, ProfileRights exportRights)
        {
            this.ImportProfileAuthorization = Create(importRights);
            this.ExportProfileAuthorization = Create(exportRights);
        }

        public ProfileAuthorizationBase ImportProfileAuthorization { get; private set; }
        public ProfileAuthorizationBase ExportProfileAuthorization { get; private set; }

        private static ProfileAuthorizationBase Create(ProfileRights rights)
        {
            // HasFlag tests each bit on its own. For example, Run | Delete (17) gives only CanRun
            // and CanDelete, and None gives all false.
            return new ProfileAuthorizationBase
            {
                CanRun = rights.HasFlag(ProfileRights.Run),
                CanEdit = rights.HasFlag(ProfileRights.Edit),
                CanAdd = rights.HasFlag(ProfileRights.Add),
                CanCopy = rights.HasFlag(ProfileRights.Copy),
                CanDelete = rights.HasFlag(ProfileRights.Delete)
            };
        }
    }
}
