/*
 * Tests running profiles. For imports, the tests check the order of events and source calls around
 * each record, the success and failure counts, and cancels at the record, import and run level.
 * For exports, they check how records reach several destinations under each destination's continue
 * rule. Both kinds need the Run right, and both mail their results to a pickup directory when
 * notifications are on. The helpers' logs, Written lists and Reads counters are what the
 * assertions read.
 */
using System;
using System.IO;
using System.Linq;
using System.Net.Mail;
using SolveVel.Base.Authorization;
using SolveVel.Base.Export;
using SolveVel.Base.Import;
using Xunit;

namespace SolveVelBase.Tests
{
    public class RunTests : StoreTest
    {
        [Fact]
        public void ImportRunFramesTheRecordLoopCountsOutcomesAndTellsTheSource()
        {
            // In the expected log, record "b" is the one that fails: its after handler already
            // sees FailedRecordCount 1, and the source is told False.
            var profile = new PickyImport(Session(), "b");
            var source = new ListSource { Values = { "a", "b", "c" } };
            profile.ImportSource = source;
            // The handlers write into the source's own log, so their entries interleave with the
            // source's calls.
            profile.BeforeProcessRecord += (s, e) => source.Log.Add("before " + Value(e.Record));
            profile.AfterProcessRecord += (s, e) => source.Log.Add("after " + Value(e.Record) + " " + profile.FailedRecordCount);

            profile.Run();

            // The expected order is: defaults, then before import, then read, before, after and
            // told for each record, a final read that finds no record, and then after import. The
            // after handler runs before the source is told the outcome.
            Assert.Equal(new[] { "defaults", "before import",
                "read", "before a", "after a 0", "told a True",
                "read", "before b", "after b 1", "told b False",
                "read", "before c", "after c 1", "told c True",
                "read", "after import" }, source.Log);
            Assert.Equal(2, profile.SuccessfulRecordCount);
            Assert.Equal(1, profile.FailedRecordCount);
        }

        [Fact]
        public void ImportRunStopsOnCancelAndNeedsTheRunRight()
        {
            var profile = new ImportProfileBase(Session());
            var source = new ListSource { Values = { "a", "b", "c" } };
            profile.ImportSource = source;
            profile.BeforeProcessRecord += (s, e) => e.Cancel = Value(e.Record) == "b";

            profile.Run();

            // Cancelling the record "b" ends the run rather than skipping that record: only "a"
            // succeeds, the source is read twice, and after import never happens.
            Assert.Equal(1, profile.SuccessfulRecordCount);
            Assert.Equal(2, source.Log.Count(l => l == "read"));
            Assert.DoesNotContain("after import", source.Log);

            var cancelled = new ImportProfileBase(Session()) { ImportSource = new ListSource { Values = { "a" } } };
            // Cancelling in BeforeImport stops the run before any read.
            cancelled.BeforeImport += e => e.Cancel.CancelImport("closed");
            cancelled.Run();
            Assert.DoesNotContain("read", ((ListSource)cancelled.ImportSource).Log);
            bool afterRun = false;
            cancelled.ProfileBeforeRun += (s, e) => e.Cancel = true;
            cancelled.ProfileAfterRun += (s, e) => afterRun = true;
            // The second run is cancelled in ProfileBeforeRun. It adds nothing to the log left by
            // the first run, and ProfileAfterRun is not raised.
            cancelled.Run();
            Assert.Equal(new[] { "defaults", "before import" }, ((ListSource)cancelled.ImportSource).Log);
            Assert.False(afterRun);

            var denied = new ImportProfileBase(Session(ProfileRights.All & ~ProfileRights.Run)) { ImportSource = new ListSource { Values = { "a" } } };
            // Without the Run right, Run throws before touching the source, so the source's log
            // stays empty.
            Assert.Equal("The profile is not authorized to be run.", Assert.Throws<Exception>(() => denied.Run()).Message);
            Assert.Empty(((ListSource)denied.ImportSource).Log);
        }

        [Fact]
        public void ExportRunSendsEachRecordToTheDestinationsByTheirContinueRules()
        {
            var profile = new ExportProfileBase(Session()) { ExportSource = new ArraySource("x", "y") };
            // Each predicate decides whether a write succeeds: the first destination fails "x" and
            // passes "y", the second passes everything, and the third throws on every write.
            var first = new ListDestination("first", v => v == "y");
            var second = new ListDestination("second", v => true);
            var third = new ListDestination("third", v => throw new InvalidOperationException("disk full"));
            profile.Destinations.Add(new ExportDestinationInfo { Destination = first });
            profile.Destinations.Add(new ExportDestinationInfo { Destination = second });
            // Only the third destination keeps receiving records after an earlier destination has
            // failed on them.
            profile.Destinations.Add(new ExportDestinationInfo { Destination = third, ContinueProcessingIfOtherDestinationsFail = true });
            var results = new System.Collections.Generic.List<string>();
            profile.AfterProcessRecord += (s, e) => results.Add(e.Record.ProcessedSuccessfully + " " + e.Record.ProcessedMessage);

            profile.Run();

            Assert.Equal(new[] { "x", "y" }, first.Written);
            // The first destination fails "x", and the second does not have
            // ContinueProcessingIfOtherDestinationsFail, so it never receives "x".
            Assert.Equal(new[] { "y" }, second.Written);
            Assert.Equal(new[] { "x", "y" }, third.Written);
            // The third destination's exceptions are counted as failures and do not stop the run;
            // it fails both records.
            Assert.Equal(new[] { 1, 1, 1, 0, 0, 2 }, new[] { first.SuccessfulRecordCount, first.FailedRecordCount, second.SuccessfulRecordCount,
                                                          second.FailedRecordCount, third.SuccessfulRecordCount, third.FailedRecordCount });
            // The third destination's failure marks every record as failed, and the record's
            // message ends with the exception text after "Error Message: ".
            Assert.All(results, r => Assert.EndsWith("Error Message: disk full", r));
            Assert.All(results, r => Assert.StartsWith("False", r));
        }

        [Fact]
        public void ExportRunHonoursCancelsAndNeedsTheRunRight()
        {
            var source = new ArraySource("x", "y", "z");
            var profile = new ExportProfileBase(Session()) { ExportSource = source };
            var skipped = new ListDestination("skipped", v => false);
            var next = new ListDestination("next", v => true);
            // A cancel in a destination's own BeforeProcessRecord skips only that destination, so
            // next still writes "x".
            skipped.BeforeProcessRecord += (s, e) => e.Cancel = true;
            profile.Destinations.Add(new ExportDestinationInfo { Destination = skipped });
            profile.Destinations.Add(new ExportDestinationInfo { Destination = next });
            // A profile-level cancel on "y" ends the export, so "z" is never read and Reads stays
            // at 2.
            profile.BeforeProcessRecord += (s, e) => e.Cancel = Value(e.Record) == "y";

            profile.Run();

            Assert.Empty(skipped.Written);
            Assert.Equal(new[] { "x" }, next.Written);
            Assert.Equal(2, source.Reads);

            // The Run right for exports comes from the second argument; without it Run throws
            // before any read.
            var denied = new ExportProfileBase(Session(ProfileRights.All, ProfileRights.All & ~ProfileRights.Run)) { ExportSource = new ArraySource("x") };
            Assert.Throws<Exception>(() => denied.Run());
            Assert.Equal(0, ((ArraySource)denied.ExportSource).Reads);
        }

        [Fact]
        public void RunsMailTheirResultsWhenNotificationsAreOn()
        {
            // Dir comes from the base class; the SmtpClient writes each message as a file in this
            // directory instead of sending it.
            var pickup = Directory.CreateDirectory(Path.Combine(Dir, "mail")).FullName;
            var mail = new SmtpClient { DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory, PickupDirectoryLocation = pickup };
            var import = new PickyImport(Session(mail: mail), "b") { ImportSource = new ListSource { Values = { "a", "b" } }, NotificationEmailRecipients = "staff@example.org" };
            import.Info.Name = "Sign-ups";

            import.Run();
            // With SendNotifications off, the run writes no mail even though recipients are set.
            Assert.Empty(Directory.GetFiles(pickup));

            import.SendNotifications = true;
            import.Run();
            var export = new ExportProfileBase(Session(mail: mail)) { ExportSource = new ArraySource("x"), SendNotifications = true, NotificationEmailRecipients = "staff@example.org" };
            export.Destinations.Add(new ExportDestinationInfo { Destination = new ListDestination("ledger", v => true) });
            export.Run();

            var sent = Directory.GetFiles(pickup).Select(File.ReadAllText).ToList();
            Assert.Equal(2, sent.Count);
            // The import's message names the profile and puts each count on its own line,
            // separated by <br/>.
            Assert.Single(sent, m => m.Contains("To: staff@example.org") && m.Contains("Import profile Sign-ups has run") && m.Contains("Records imported: 2<br/>Records failed: 2"));
            // The export's message reports each destination by name with its exported and failed
            // counts.
            Assert.Single(sent, m => m.Contains("ledger: 1 exported, 0 failed"));
        }
    }
}
