/*
 * Each event provider's finalizer hands its connection point field, its sink helper list and a
 * cookie reader to one shared routine. That routine takes the Monitor lock on the provider and
 * unadvises every helper in the list by its cookie. It then releases the connection point's
 * runtime callable wrapper and nulls both fields through their ref parameters. Because the fields
 * end up null, a later run on the same provider finds no connection point and does nothing. Any
 * exception inside the routine is swallowed, so a failing COM call does not escape the finalizer.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;

namespace Eltelix.PIA.RE7.WELSANOR
{
    /// <summary>
    /// The finalizer logic of the event providers, which their Dispose runs through Finalize:
    /// every sink helper still advised is unadvised by its cookie, and the connection point is
    /// released, under the same lock as the providers' add and remove methods.
    /// </summary>
    internal static class EventProviderRelease
    {
        /// <summary>
        /// The two fields come in by ref so that the nulling at the end writes to the provider's
        /// own fields rather than to local copies. The cookie delegate is needed because the
        /// ArrayList holds plain objects, and each provider has its own sink helper type with its
        /// own m_dwCookie field.
        /// </summary>
        internal static void Release(object provider, ref IConnectionPoint connectionPoint, ref ArrayList sinkHelpers, Func<object, int> cookie)
        {
            // Enter is called before the try, so the finally runs Exit only after Enter has
            // succeeded, which keeps the lock count balanced.
            Monitor.Enter(provider);
            try
            {
                // A null connection point means the routine already ran for this provider, or the
                // field was null to begin with. In both cases nothing is unadvised or released.
                if (connectionPoint != null)
                {
                    // An empty list goes straight to the release. If Unadvise throws for one
                    // helper, control jumps to the catch, so later helpers stay advised and both
                    // fields keep their values.
                    foreach (object helper in sinkHelpers)
                    {
                        // The delegate casts the helper to the provider's sink helper type. Any
                        // other object in the list makes that cast throw, which lands in the same
                        // catch.
                        connectionPoint.Unadvise(cookie(helper));
                    }
                    // ReleaseComObject lowers the wrapper's reference count. The field is nulled
                    // right after, so the provider no longer reaches the released wrapper.
                    Marshal.ReleaseComObject(connectionPoint);
                    connectionPoint = null;
                    // With both fields null, a second call on the same provider skips the whole
                    // block.
                    sinkHelpers = null;
                }
            }
            catch (Exception)
            {
                // A finalizer must not throw.
            }
            finally
            {
                // Exit runs whether or not an exception was caught, so finalization never leaves
                // the provider's lock held.
                Monitor.Exit(provider);
            }
        }
    }

    internal sealed partial class __BatchVBARecord_EventProvider
    {
        ~__BatchVBARecord_EventProvider()
        {
            // The lambda is the only per-provider part: it casts to __BatchVBARecord_SinkHelper
            // and reads m_dwCookie, the value that Unadvise takes.
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__BatchVBARecord_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __CAddNewRelationForm_EventProvider
    {
        ~__CAddNewRelationForm_EventProvider()
        {
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__CAddNewRelationForm_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __CAddressForm_EventProvider
    {
        ~__CAddressForm_EventProvider()
        {
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__CAddressForm_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __CBankRelationForm_EventProvider
    {
        ~__CBankRelationForm_EventProvider()
        {
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__CBankRelationForm_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __CCashReceivedGridHandler_EventProvider
    {
        ~__CCashReceivedGridHandler_EventProvider()
        {
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__CCashReceivedGridHandler_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __CEducationForm_EventProvider
    {
        ~__CEducationForm_EventProvider()
        {
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__CEducationForm_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __CGift_EventProvider
    {
        ~__CGift_EventProvider()
        {
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__CGift_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __CIndToIndForm_EventProvider
    {
        ~__CIndToIndForm_EventProvider()
        {
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__CIndToIndForm_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __CIndToOrgForm_EventProvider
    {
        ~__CIndToOrgForm_EventProvider()
        {
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__CIndToOrgForm_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __CMediaForm_EventProvider
    {
        ~__CMediaForm_EventProvider()
        {
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__CMediaForm_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __CMembership_EventProvider
    {
        ~__CMembership_EventProvider()
        {
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__CMembership_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __CMembershipTransaction_EventProvider
    {
        ~__CMembershipTransaction_EventProvider()
        {
            // Each provider locks on its own instance, so finalizing this provider never waits on
            // a lock held through another provider.
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__CMembershipTransaction_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __CNotepadForm_EventProvider
    {
        ~__CNotepadForm_EventProvider()
        {
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__CNotepadForm_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __COrgToIndForm_EventProvider
    {
        ~__COrgToIndForm_EventProvider()
        {
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__COrgToIndForm_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __COrgToOrgForm_EventProvider
    {
        ~__COrgToOrgForm_EventProvider()
        {
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__COrgToOrgForm_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __CRecord_EventProvider
    {
        ~__CRecord_EventProvider()
        {
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__CRecord_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __CRelationSearchForm_EventProvider
    {
        ~__CRelationSearchForm_EventProvider()
        {
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__CRelationSearchForm_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __CTributeForm_EventProvider
    {
        ~__CTributeForm_EventProvider()
        {
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__CTributeForm_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __ImportVBARecord_EventProvider
    {
        ~__ImportVBARecord_EventProvider()
        {
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__ImportVBARecord_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __MailVBARecord_EventProvider
    {
        ~__MailVBARecord_EventProvider()
        {
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__MailVBARecord_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __REAPI_EventProvider
    {
        ~__REAPI_EventProvider()
        {
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__REAPI_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __REApplicationMT_EventProvider
    {
        ~__REApplicationMT_EventProvider()
        {
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__REApplicationMT_SinkHelper)helper).m_dwCookie);
        }
    }

    internal sealed partial class __ReportsVBARecord_EventProvider
    {
        ~__ReportsVBARecord_EventProvider()
        {
            // Passing m_ConnectionPoint and m_aEventSinkHelpers by ref requires them to be
            // writable fields of this class; a readonly field or a property could not be passed
            // this way.
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__ReportsVBARecord_SinkHelper)helper).m_dwCookie);
        }
    }
}
