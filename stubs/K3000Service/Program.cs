// Stand-in for the K3000 SOAP web service: command-line start of StandInService.
// K3000Stand.exe [port] [login:password[:Role]]...   (default port 8731, default user teacher:teacher:Teacher; every login is refused)
using System;
using NorveVel;

namespace K3000Stand
{
    static class Program
    {
        static void Main(string[] args)
        {
            int port = args.Length > 0 ? int.Parse(args[0]) : 8731;
            StandInService service = new StandInService(port);
            if (args.Length < 2)
                service.AddUser("teacher", "teacher", RoleType.Teacher);
            for (int i = 1; i < args.Length; i++)
            {
                string[] u = args[i].Split(':');
                service.AddUser(u[0], u[1], u.Length > 2 ? (RoleType)Enum.Parse(typeof(RoleType), u[2]) : RoleType.Student);
            }
            service.Start();
            Console.WriteLine("K3000 stand-in listening on http://127.0.0.1:{0}/ws/k3000/ (Ctrl+C stops)", port);
            System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite);
        }
    }
}
