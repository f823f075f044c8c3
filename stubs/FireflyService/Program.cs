// Stand-in for the account and data web service (FireflyEndpoint): command-line start of StandInService.
// FireflyStand.exe [port] [user:login:password[:Student|Teacher]]... [lang:code:Name]... [tr:from:to:text:translation]...
// (default port 8741; with no user given, teacher:teacher as a Teacher). Every login is refused (203 for a right password).
using System;
using System.Linq;
using IxvaTec;

namespace FireflyStand
{
    static class Program
    {
        static void Main(string[] args)
        {
            int port = args.Length > 0 && args[0].All(char.IsDigit) ? int.Parse(args[0]) : 8741;
            StandInService service = new StandInService(port);
            foreach (string arg in args)
            {
                string[] p = arg.Split(':');
                if (p[0] == "user")
                    service.AddUser(p[1], p[2], p.Length > 3 ? (LORNETIXRoleType)Enum.Parse(typeof(LORNETIXRoleType), p[3]) : LORNETIXRoleType.Student);
                else if (p[0] == "lang")
                    service.AddLanguage(p[1], p[2]);
                else if (p[0] == "tr")
                    service.AddTranslation(p[1], p[2], p[3], p[4]);
            }
            if (!args.Any(a => a.StartsWith("user:")))
                service.AddUser("teacher", "teacher", LORNETIXRoleType.Teacher);
            service.Start();
            Console.WriteLine("Account and data service stand-in: FFUrl {0} (Ctrl+C stops)", service.FFUrl);
            System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite);
        }
    }
}
