using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using IxvaTec;
using KClientUpdateLogger;
using PribeRex;
using VersionedFile;
using WebServiceProxy;
using WebServiceProxy.FFProxy;
using Xunit;

namespace WebService.Tests
{
    [TestCaseOrderer("WebService.Tests.ByName", "WebService.Tests")]
    public class K3000AccessTests
    {
        static readonly string Dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "k3000access-" + Guid.NewGuid())).FullName;

        static K3000AccessTests()
        {
            File.Delete(Path.GetTempPath() + "sapqueue.txt");
        }

        static K3000Access Access
        {
            get
            {
                K3000Access access = K3000Access.GetInstance(StandIn.Service.FFUrl, true, false);
                if (access.SessionId == null)
                {
                    // Every login is refused, so the opened session goes where a login would put it.
                    // The worker this starts never ends: started under xunit's synchronization
                    // context it would hold the test open.
                    SynchronizationContext context = SynchronizationContext.Current;
                    SynchronizationContext.SetSynchronizationContext(null);
                    try
                    {
                        FFProxy proxy = Opened();
                        typeof(K3000Access).GetField("ms_WebServiceProxy", BindingFlags.NonPublic | BindingFlags.Static).SetValue(null, proxy);
                        typeof(K3000Access).GetField("m_AsyncAccess", BindingFlags.NonPublic | BindingFlags.Instance)
                            .SetValue(access, Activator.CreateInstance(typeof(K3000Access).Assembly.GetType("PribeRex.AsyncAccess"), proxy));
                        access.SetSessionID(proxy.SessionId);
                    }
                    finally
                    {
                        SynchronizationContext.SetSynchronizationContext(context);
                    }
                }
                return access;
            }
        }

        static string UserId = StandIn.UserId;

        /// <summary>A proxy on a session the stand-in opened; FFProxy keeps its session id privately.</summary>
        static FFProxy Opened()
        {
            FFProxy proxy = new FFProxy(StandIn.Service.FFUrl);
            typeof(FFProxy).GetProperty("SessionId").SetValue(proxy, StandIn.Service.OpenSession("teacher"));
            return proxy;
        }

        static string WriteFile(string name, string text)
        {
            string path = Path.Combine(Dir, name);
            File.WriteAllText(path, text);
            return path;
        }

        /// <summary>Stores data on the service from a second session, as another client would.</summary>
        static void Seed(Action<FFProxy> store)
        {
            using (FFProxy other = Opened())
                store(other);
        }

        [Fact]
        public void A_ReadsPerUserDataAndVersions()
        {
            K3000Access access = Access;
            Seed(p =>
            {
                p.UpdateWordList(UserId, WriteFile("Science.txt", "atom"));
                p.UpdateWordList(UserId, WriteFile("Science.txt", "atom\nmolecule"));
                p.UpdatePageInfo(UserId, WriteFile("pages.xml", "<pages n='3'/>"));
            });

            Assert.Contains("Science", Access.ReadWordLists(UserId));
            Assert.Equal(2, Access.ReadWordListVersionNumber(UserId, "Science"));
            Assert.True(Access.ReadWordList(UserId, "Science", Path.Combine(Dir, "wl.txt")));
            Assert.Equal("atom\nmolecule", File.ReadAllText(Path.Combine(Dir, "wl.txt")));
            Assert.Equal(1, Access.ReadPageInfoVersionNumber(UserId));
            Assert.True(Access.ReadPageInfo(UserId, Path.Combine(Dir, "pi.xml")));
            Assert.Equal("<pages n='3'/>", File.ReadAllText(Path.Combine(Dir, "pi.xml")));
            Assert.False(Access.ReadPreferences(UserId, Path.Combine(Dir, "none.xml")));
        }

        [Fact]
        public void B_QueuedPreferencesUpdateReachesTheService()
        {
            K3000Access access = Access;
            int before = access.ReadPreferencesVersionNumber(UserId);
            access.WaitForAsync = true;
            try
            {
                Assert.True(access.UpdatePreferences(UserId, WriteFile("prefs.xml", "<prefs voice='1'/>")));
            }
            finally
            {
                access.WaitForAsync = false;
            }
            Assert.False(File.Exists(K3000Access.QueueFileName));
            Assert.Equal(before + 1, access.ReadPreferencesVersionNumber(UserId));
            Assert.True(access.ReadPreferences(UserId, Path.Combine(Dir, "prefs-back.xml")));
            Assert.Equal("<prefs voice='1'/>", File.ReadAllText(Path.Combine(Dir, "prefs-back.xml")));
        }

        [Fact]
        public void C_DataPointsAreSentInBatchesOfTwenty()
        {
            K3000Access access = Access;
            access.WaitForAsync = true;
            try
            {
                for (int i = 0; i < 20; i++)
                    Assert.True(access.LogDataPoint(4711, new List<string> { "arg" + i }, "asg", "doc", DateTime.Now));
            }
            finally
            {
                access.WaitForAsync = false;
            }
            var sent = StandIn.Service.DataPoints.Where(d => d.action == 4711).ToList();
            Assert.Equal(20, sent.Count);
            Assert.Equal("arg19", sent[19].arguments.Single());
            Assert.Equal("doc", sent[0].documentId);
        }

        [Fact]
        public void D_VersionedFileDownloadsNewerAndKeepsCurrent()
        {
            K3000Access access = Access;
            Seed(p => p.UpdateWordList(UserId, WriteFile("History.txt", "pharaoh")));
            string local = Path.Combine(Dir, "History-local.txt");
            File.WriteAllText(local, "old");

            new VFile(local, VFile.VFileType.VFILE_WORDLIST, UserId, Access.SessionId, Dir, "History").GetLatestVersion();
            Assert.Equal("pharaoh", File.ReadAllText(local));

            File.WriteAllText(local, "edited here");
            VFile mine = new VFile(local, VFile.VFileType.VFILE_WORDLIST, UserId, Access.SessionId, Dir, "History");
            mine.GetLatestVersion();
            Assert.Equal("edited here", File.ReadAllText(local));

            // A file made for another user's folder leaves this file's versions in this folder.
            new VFile(local, VFile.VFileType.VFILE_WORDLIST, UserId, Access.SessionId, Directory.CreateDirectory(Path.Combine(Dir, "other")).FullName, "History");
            mine.MakeDirty();
            Assert.True(new FileBackedMap.FBMap<string, VFileValue>(VFile.MapFileName(Dir))[local].Dirty);
        }

        [Fact]
        public void E_ClientUpdatesArePostedOnceAndNotResent()
        {
            K3000Access access = Access;
            string queue = Path.Combine(Dir, "updates.q"), log = Path.Combine(Dir, "updates.log");
            ClientUpdateLogger logger = new ClientUpdateLogger(queue, log);
            string ok = logger.SetUpdateStart("Product", "Read", "16.12", "SER-1");
            logger.SetUpdateComplete(ok, "16.13");
            string bad = logger.SetUpdateStart("Product", "Read", "16.12", "SER-2");
            logger.SetUpdateFailed(bad, "disk full");

            var posted = StandIn.Service.ClientUpdates.Where(u => u.productSerialNumber.StartsWith("SER-")).ToList();
            Assert.Equal(2, posted.Count);
            Assert.Equal("16.13", posted.Single(u => u.entryId == ok).updatedProductVersion);
            Assert.Equal("disk full", posted.Single(u => u.entryId == bad).failureReason);
            Assert.Equal(2, File.ReadAllLines(log).Length);

            new ClientUpdateLogger(queue, log);
            Assert.Equal(2, StandIn.Service.ClientUpdates.Count(u => u.productSerialNumber.StartsWith("SER-")));
        }

        [Fact]
        public void E_InterleavedClientUpdatesArePostedOnceUnderTheirIds()
        {
            K3000Access access = Access;
            ClientUpdateLogger logger = new ClientUpdateLogger(Path.Combine(Dir, "cde.q"), Path.Combine(Dir, "cde.log"));
            string c = logger.SetUpdateStart("Product", "Read", "16.12", "CDE-C");
            string d = logger.SetUpdateStart("Product", "Read", "16.12", "CDE-D");
            logger.SetUpdateComplete(c, "16.13");
            string e = logger.SetUpdateStart("Product", "Read", "16.12", "CDE-E");
            logger.SetUpdateComplete(d, "16.13");
            logger.SetUpdateComplete(e, "16.13");

            var posted = StandIn.Service.ClientUpdates.Where(u => u.productSerialNumber.StartsWith("CDE-"));
            Assert.Equal(new[] { c + " CDE-C", d + " CDE-D", e + " CDE-E" }, posted.Select(u => u.entryId + " " + u.productSerialNumber));
        }

        [Fact]
        public void Y_LoginIsRefusedAndTheOpenedSessionLogsOut()
        {
            K3000Access access = Access;
            string session = access.SessionId;
            LORNETIXLoginResponse wrong = access.Login("teacher", "wrong", LORNETIXLoginRequestLicenseType.Read);
            Assert.False(wrong.Success);
            Assert.Equal((int)WebProxyErrorCode.InvalidUserOrPassword, wrong.Errors[0].Code);
            LORNETIXLoginResponse refused = access.Login("teacher", "secret", LORNETIXLoginRequestLicenseType.Read);
            Assert.False(refused.Success);
            Assert.Equal((int)WebProxyErrorCode.InvalidLicenseType, refused.Errors[0].Code);
            Assert.Equal(session, access.SessionId);

            Assert.True(access.KeepSessionAlive().Success);

            for (int i = 0; i < 3; i++)
                Assert.True(access.LogDataPoint(4712, new List<string>(), "asg", "doc", DateTime.Now));
            Assert.True(access.Logout().Success);
            Assert.Equal(3, StandIn.Service.DataPoints.Count(dp => dp.action == 4712));
            Assert.Null(access.SessionId);
            Assert.False(access.Logout().Success);
        }

        /// <summary>After Y's logout: the queued path works in a second session.</summary>
        [Fact]
        public void Z_ASecondSessionsQueuedUpdateReachesTheService()
        {
            B_QueuedPreferencesUpdateReachesTheService();
        }
    }
}
