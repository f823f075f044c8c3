using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using System.Windows.Forms;
using IxvaTec;
using Microsoft.Win32;
using UL20Store;
using Xunit;

namespace DradeTec.Tests
{
    public class DradeTecTests : IDisposable
    {
        const string Key = @"SOFTWARE\DALNELIO\Welnemex 3000\WebLic";
        const string Me = @"\Tom Jones (tjones)";
        const string Student = @"\Ann Lee (alee)";
        readonly string root = Path.Combine(Path.GetTempPath(), "ul20-" + Guid.NewGuid().ToString("N"));
        readonly StoreService store;
        readonly DALNELIO.DradeTec.DradeTec ul;

        // Mono's WinForms wants one UI thread: PutFile's message pumping and the status form run here.
        static readonly BlockingCollection<Action> ui = new BlockingCollection<Action>();

        static DradeTecTests()
        {
            Thread t = new Thread(() =>
            {
                // Only this thread gets a WinForms context. Mono gives one to any thread that makes a
                // form (the synchronous GetFile makes its status form on the test thread), and each
                // posts to this thread, which pumps only inside a call: a service call from the test
                // thread posted its continuation here and waited out its 60-second timeout.
                WindowsFormsSynchronizationContext.AutoInstall = false;
                SynchronizationContext.SetSynchronizationContext(new WindowsFormsSynchronizationContext());
                foreach (Action a in ui.GetConsumingEnumerable()) a();
            }) { IsBackground = true };
            t.SetApartmentState(ApartmentState.STA);
            t.Start();
        }

        static bool OnUiThread(Func<bool> f)
        {
            bool result = false;
            ManualResetEvent done = new ManualResetEvent(false);
            ui.Add(() => { try { result = f(); } finally { done.Set(); } });
            Assert.True(done.WaitOne(60000));
            return result;
        }

        public DradeTecTests()
        {
            TcpListener probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            store = new StoreService(port, Path.Combine(root, "store"));
            store.AddAccount("42", "tjones", "Tom", "Jones", "TEACHER", null);
            store.AddAccount("43", "alee", "Ann", "Lee", "STUDENT", "42");
            store.SetSharedCollectionsOwner("100");
            Directory.CreateDirectory(Path.Combine(root, "store", "100", "Library"));
            Directory.CreateDirectory(Path.Combine(root, "store", "42", "Books", "Old"));
            File.WriteAllText(Path.Combine(root, "store", "42", "Books", "a.txt"), "hello");
            store.Start();
            using (RegistryKey k = Registry.LocalMachine.CreateSubKey(Key))
            {
                k.SetValue("FFULURL", "http://127.0.0.1:" + port + "/fireflyback/ul2service");
                k.SetValue("FFULFTURL", "http://127.0.0.1:" + port);
            }
            ul = new DALNELIO.DradeTec.DradeTec(42.IntegerIDToGuidString());
        }

        public void Dispose()
        {
            store.Stop();
            using (RegistryKey k = Registry.LocalMachine.OpenSubKey(Key, true))
            {
                k.DeleteValue("FFULURL", false);
                k.DeleteValue("FFULFTURL", false);
            }
            Directory.Delete(root, true);
        }

        string Error()
        {
            string id, msg;
            ul.GetErrorMsg(out id, out msg);
            return id + " " + msg;
        }

        [Fact]
        public void ListsRootAndFolder()
        {
            string[] dirs, files;
            Assert.Equal(0, ul.GetDirectories(@"\", out dirs));
            Assert.Equal(new[] { "Tom Jones (tjones)", "Ann Lee (alee)", "Library" }, dirs);
            Assert.Equal(0, ul.GetDirectories(Me + @"\Books", out dirs));
            Assert.Equal(new[] { "Old" }, dirs);
            Assert.Equal(0, ul.GetFiles(Me + @"\Books", out files));
            Assert.Equal(new[] { "a.txt" }, files);
            long size;
            DateTime when;
            Assert.True(ul.GetProperties(Me + @"\Books\a.txt", out size, out when), Error());
            Assert.Equal(5, size);
            Assert.Equal(-1, ul.GetFiles(@"\", out files));
        }

        [Fact]
        public void WritesMovesCopiesAndDeletes()
        {
            Assert.True(ul.CreateDirectory(Me + @"\New"), Error());
            Assert.True(ul.Exists(Me + @"\New"));
            Assert.True(ul.Copy(Me + @"\Books\a.txt", Me + @"\New\b.txt"), Error());
            Assert.True(ul.Move(Me + @"\New\b.txt", Me + @"\New\c.txt\", true), Error());
            Assert.False(ul.Exists(Me + @"\New\b.txt"));
            Assert.Equal("hello", File.ReadAllText(Path.Combine(root, "store", "42", "New", "c.txt")));
            List<string> failed = ul.CopyToMultipleDestinations(Me + @"\Books\a.txt", "given.txt", "Handouts", new[] { "43", "100" }, LORNETIXCopyToMultipleRequestAnnotationType.Owner, false);
            Assert.Equal(new[] { "100" }, failed);
            // a source in no library this member may read copies to no target
            Assert.Equal(new[] { "43" }, ul.CopyToMultipleDestinations(@"\Unknown\a.txt", "given.txt", "Handouts", new[] { "43" }, LORNETIXCopyToMultipleRequestAnnotationType.Owner, false));
            Assert.StartsWith("CLTSCOPYTOMULTERR", Error());
            Assert.True(File.Exists(Path.Combine(root, "store", "43", "Handouts", "given.txt")));
            Assert.False(ul.DeleteDirectory(Me + @"\New"));
            Assert.StartsWith("CLTFSDDNEERR", Error());
            Assert.True(ul.DeleteFile(Me + @"\New\c.txt"), Error());
            Assert.True(ul.DeleteDirectory(Me + @"\New"), Error());
            Assert.False(ul.Exists(Me + @"\New"));
        }

        [Fact]
        public void PutsAndGetsAFileByteForByte()
        {
            byte[] data = Enumerable.Range(0, 50000).Select(i => (byte)(i * 7)).ToArray();
            string local = Path.Combine(root, "up.bin"), back = Path.Combine(root, "down.bin");
            File.WriteAllBytes(local, data);
            Assert.True(OnUiThread(() => ul.PutFile(local, Student + @"\up.bin", false)), Error());
            Assert.True(ul.GetFile(Student + @"\up.bin", back, false), Error());
            Assert.Equal(data, File.ReadAllBytes(back));
        }

        [Fact]
        public void GetsAFileWithTheStatusForm()
        {
            File.WriteAllText(Path.Combine(root, "store", "42", "Books", "big.txt"), new string('x', 100000));
            string back = Path.Combine(root, "shown.txt");
            Assert.True(OnUiThread(() => ul.GetFile(Me + @"\Books\big.txt", back, true)), Error());
            Assert.Equal(100000, new FileInfo(back).Length);
        }

        [Fact]
        public void AnswersPermissionQueriesFromTheStoreRules()
        {
            Assert.True(ul.CanWriteToPath(Student));
            Assert.False(ul.CanWriteToPath(@"\Library"));
            Assert.True(ul.CanDeletePath(Me + @"\Books\a.txt"));
            Assert.False(ul.CanDeletePath(Me));
            Assert.False(ul.CanWriteToPath(@"\Nobody"));
        }
    }
}
