// Stand-in for the remote UL 2.0 file store: command-line start of StoreService.
// UL20Store.exe <port> <rootDir>
// Accounts come from <rootDir>/accounts.txt, one per line: memberId,username,firstName,lastName,userType[,managerMemberId]
// (userType SHARED marks the member whose top folders are the shared collections).
using System;
using System.IO;
using System.Threading;

namespace UL20Store
{
    static class Program
    {
        static void Main(string[] args)
        {
            int port = int.Parse(args[0]);
            StoreService store = new StoreService(port, args[1]);
            foreach (string line in File.ReadAllLines(Path.Combine(args[1], "accounts.txt")))
            {
                string[] f = line.Split(',');
                if (f.Length < 5) continue;
                if (f[4] == "SHARED") store.SetSharedCollectionsOwner(f[0]);
                else store.AddAccount(f[0], f[1], f[2], f[3], f[4], f.Length > 5 ? f[5] : null);
            }
            store.Start();
            Console.WriteLine("UL 2.0 stand-in: service http://127.0.0.1:{0}/fireflyback/ul2service, transfers http://127.0.0.1:{0} (Ctrl+C stops)", port);
            Thread.Sleep(Timeout.Infinite);
        }
    }
}
