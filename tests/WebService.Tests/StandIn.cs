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

        static StandInService Start()
        {
            TcpListener probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            StandInService s = new StandInService(port);
            s.AddUser("teacher", "secret", LORNETIXRoleType.Teacher, new[] { LORNETIXLoginRequestLicenseType.Read });
            s.AddLanguage("fr", "French");
            s.AddLanguage("en", "English");
            s.AddTranslation("en", "fr", "good morning", "bonjour");
            s.Start();
            return s;
        }
    }
}
