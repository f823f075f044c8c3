using System.Net;
using System.Net.Sockets;
using FireflyStand;
using IxvaTec;

namespace WebService.Tests
{
    /// <summary>One stand-in service for the whole test run, since K3000Access keeps its first URL.</summary>
    static class StandIn
    {
        public static readonly StandInService Service = Start();

        /// <summary>The user id of the teacher whose sessions the tests open.</summary>
        public static string UserId;

        static StandInService Start()
        {
            TcpListener probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            StandInService s = new StandInService(port);
            UserId = s.AddUser("teacher", "secret", LORNETIXRoleType.Teacher);
            s.AddLanguage("fr", "French");
            s.AddLanguage("en", "English");
            s.AddTranslation("en", "fr", "good morning", "bonjour");
            s.Start();
            return s;
        }
    }
}
