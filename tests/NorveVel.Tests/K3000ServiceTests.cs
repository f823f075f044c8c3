using System;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using K3000Stand;
using NorveVel;
using Xunit;

namespace NorveVel.Tests
{
    public class K3000ServiceTests : IDisposable
    {
        readonly StandInService stand;
        readonly K3000Service client;

        public K3000ServiceTests()
        {
            TcpListener probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            stand = new StandInService(port);
            stand.AddUser("teacher", "pw", RoleType.Teacher);
            stand.Start();
            client = new K3000Service { Url = "http://127.0.0.1:" + port + "/ws/k3000/" };
        }

        public void Dispose()
        {
            client.Dispose();
            stand.Stop();
        }

        [Fact]
        public void LoginIsRefusedAndAnOpenedSessionLogsOut()
        {
            Assert.Equal(200, client.Login(new LoginRequest { Username = "teacher", Password = "wrong" }).Errors[0].Code);
            LoginResponse refused = client.Login(new LoginRequest { Username = "teacher", Password = "pw", LicenseType = LoginRequestLicenseType.Read });
            Assert.False(refused.Success);
            Assert.Equal(203, refused.Errors[0].Code);
            string sid = stand.OpenSession("teacher");
            Assert.True(client.KeepSessionAlive(new KeepSessionAliveRequest { SessionId = sid }).Success);
            Assert.True(client.Logout(new LogoutRequest { SessionId = sid }).Success);
            KeepSessionAliveResponse after = client.KeepSessionAlive(new KeepSessionAliveRequest { SessionId = sid });
            Assert.False(after.Success);
            Assert.Equal(206, after.Errors[0].Code);
        }

        [Fact]
        public void SaveTaskAndFindIt()
        {
            string sid = stand.OpenSession("teacher");
            TaskType saved = client.SaveTask(new SaveTaskRequest { SessionId = sid, Task = new TaskType { Name = "Read chapter 2", State = TaskTypeState.Ready, Tags = new[] { "reading" } } }).Task;
            FindTasksResponse found = client.FindTasks(new FindTasksRequest { SessionId = sid, TaskIds = new[] { saved.TaskId } });
            Assert.Equal("Read chapter 2", found.Tasks.Single().Name);
            Assert.Equal("reading", found.Tasks[0].Tags.Single());
        }

        [Fact]
        public void DeleteTaskAndNoLongerFindIt()
        {
            string sid = stand.OpenSession("teacher");
            string id = client.SaveTask(new SaveTaskRequest { SessionId = sid, Task = new TaskType { Name = "Old" } }).Task.TaskId;
            Assert.True(client.DeleteTask(new DeleteTaskRequest { SessionId = sid, TaskId = id }).Success);
            Assert.Empty(client.FindTasks(new FindTasksRequest { SessionId = sid }).Tasks ?? new TaskType[0]);
            Assert.False(client.DeleteTask(new DeleteTaskRequest { SessionId = sid, TaskId = id }).Success);
        }

        [Fact]
        public void LogDataPoints()
        {
            string sid = stand.OpenSession("teacher");
            DateTime when = new DateTime(2020, 1, 2, 3, 4, 5, DateTimeKind.Utc);
            LogDataPointsResponse r = client.LogDataPoints(new LogDataPointsRequest { SessionId = sid, DataPoints = new[] {
                new DataPointType { DataPointId = "1", Action = 7, Arguments = new[] { "a", "b" }, AssignmentId = "3", DocumentId = "4", Time = when } } });
            Assert.True(r.Success);
            DataPointType got = stand.LoggedDataPoints.Single();
            Assert.Equal(new[] { "a", "b" }, got.Arguments);
            Assert.Equal(when, got.Time.ToUniversalTime());
        }

        [Fact]
        public void AsyncCallRaisesCompleted()
        {
            string sid = stand.OpenSession("teacher");
            FindTasksCompletedEventArgs args = null;
            ManualResetEvent done = new ManualResetEvent(false);
            client.FindTasksCompleted += (s, e) => { args = e; done.Set(); };
            client.FindTasksAsync(new FindTasksRequest { SessionId = sid }, "state");
            Assert.True(done.WaitOne(20000));
            Assert.Equal("state", args.UserState);
            Assert.True(args.Result.Success);
        }
    }
}
