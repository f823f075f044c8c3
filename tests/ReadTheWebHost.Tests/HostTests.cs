using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Text;
using Microsoft.Win32;
using Newtonsoft.Json.Linq;
using Xunit;

// Starts the built host under Mono as a browser does, and talks to it in the native-messaging framing.
// The host and the stand-in main application use fixed ports, so these tests run one at a time.
public class HostTests
{
    static readonly string Bin = Path.GetDirectoryName(typeof(HostTests).Assembly.Location);

    static Process StartMono(string exe, string args = "", bool redirect = true)
    {
        var info = new ProcessStartInfo("mono", "\"" + exe + "\" " + args)
        {
            UseShellExecute = false,
            RedirectStandardInput = redirect,
            RedirectStandardOutput = redirect,
            WorkingDirectory = Path.GetDirectoryName(exe)
        };
        return Process.Start(info);
    }

    static Process StartHost(string args = "") => StartMono(Path.Combine(Bin, "K3LocalReadTheWebHost.exe"), args);

    static void Send(Process host, string json)
    {
        var body = Encoding.UTF8.GetBytes(json);
        var stream = host.StandardInput.BaseStream;
        stream.Write(BitConverter.GetBytes(body.Length), 0, 4);
        stream.Write(body, 0, body.Length);
        stream.Flush();
    }

    // a host that never answers fails the test instead of stalling it
    static JObject Receive(Process host)
    {
        var reply = System.Threading.Tasks.Task.Run(() =>
        {
            var stream = host.StandardOutput.BaseStream;
            var length = new byte[4];
            ReadFully(stream, length);
            var body = new byte[BitConverter.ToInt32(length, 0)];
            ReadFully(stream, body);
            return JObject.Parse(Encoding.UTF8.GetString(body));
        });
        Assert.True(reply.Wait(30000), "no reply within 30 s");
        return reply.Result;
    }

    static void ReadFully(Stream stream, byte[] buffer)
    {
        for (int read = 0, n; read < buffer.Length; read += n)
            if ((n = stream.Read(buffer, read, buffer.Length - read)) == 0) throw new EndOfStreamException("the host closed its output");
    }

    // Mono's registry caches keys per application domain, so what the host wrote is read in a fresh one.
    static string HostKeyPath(string key)
    {
        var domain = AppDomain.CreateDomain("registry", null, new AppDomainSetup { ApplicationBase = Bin });
        try
        {
            domain.SetData("key", key);
            domain.DoCallBack(ReadHostKey);
            return (string)domain.GetData("value");
        }
        finally { AppDomain.Unload(domain); }
    }

    static void ReadHostKey()
    {
        var domain = AppDomain.CurrentDomain;
        using (var view = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64))
        using (var key = view.OpenSubKey((string)domain.GetData("key")))
            domain.SetData("value", key?.GetValue("") as string);
    }

    static JObject Data(JObject reply) => JObject.Parse((string)reply["data"]);

    static void Stop(params Process[] processes)
    {
        foreach (var p in processes.Where(p => p != null))
        {
            if (!p.HasExited) p.Kill();
            p.WaitForExit(5000);
        }
    }

    [Fact]
    public void AnswersApiInfoAndTheAuthenticationMethodOfTheEdition()
    {
        var host = StartHost();
        try
        {
            Send(host, "{\"msgId\":\"1\",\"action\":\"GetApiInfo\",\"data\":{\"apiVersion\":1}}");
            var info = Receive(host);
            Assert.Equal("1", (string)info["msgId"]);
            Assert.Equal(2, (int)Data(info)["apiVersion"]);
            Assert.False((bool)Data(info)["isMultiLanguageCapable"]);

            // a username without a password is refused before the next request is answered
            Send(host, "{\"msgId\":\"2\",\"action\":\"Authenticate\",\"data\":{\"username\":\"ann\"}}");
            // the empty registry gives no web, net or multi-user edition: no sign-in is asked for
            Send(host, "{\"msgId\":\"3\",\"action\":\"GetAuthenticationMethod\"}");
            var refused = Receive(host);
            Assert.Equal("2", (string)refused["msgId"]);
            Assert.Equal(290, (int)refused["error"]["code"]);
            Assert.Equal("NONE", (string)Data(Receive(host))["authMethod"]);
        }
        finally { Stop(host); }
    }

    [Fact]
    public void RelaysDefinitionAndSpeechOnceTheMainApplicationHasAnnouncedItself()
    {
        var host = StartHost();
        Process app = null;
        try
        {
            Send(host, "{\"msgId\":\"3\",\"action\":\"GetDefinition\",\"data\":{\"word\":\"cat\",\"dictionary\":\"d\"}}");
            Assert.Equal(110, (int)Receive(host)["error"]["code"]);

            // the stand-in's AuthChanged event pairs the host with it
            app = StartMono(Path.Combine(Bin, "K3000SimulatorForRtw.exe"), "", false);
            System.Threading.Thread.Sleep(3000);

            // a request of over 2,000 bytes with the next one straight behind it: each is answered once
            Send(host, "{\"msgId\":\"4\",\"action\":\"GetSpeech\",\"data\":{\"voice\":\"v\",\"text\":\"read this aloud " + new string('a', 2000) + "\",\"format\":\"wav\"}}");
            Send(host, "{\"msgId\":\"5\",\"action\":\"GetDefinition\",\"data\":{\"word\":\"cat\",\"dictionary\":\"d\"}}");
            var speech = Receive(host);
            Assert.Equal("4", (string)speech["msgId"]);
            Assert.Equal(new[] { 0, 5, 10, 16 }, Data(speech)["cuepoints"].Select(c => (int)c["position"]));
            Assert.StartsWith("RIFF", Encoding.ASCII.GetString(Convert.FromBase64String((string)Data(speech)["base64Audio"]), 0, 4));
            var definition = Receive(host);
            Assert.Equal("5", (string)definition["msgId"]);
            Assert.Equal("cat: a word of 3 letters.", (string)Data(definition)["definition"]);

            Send(host, "{\"msgId\":\"6\",\"action\":\"GetSpeech\",\"data\":{\"voice\":\"v\"}}");
            var error = Receive(host);
            Assert.Equal("6", (string)error["msgId"]);
            Assert.Equal(280, (int)error["error"]["code"]);

            // an answer of many receives, of characters three bytes long, comes back whole
            var word = new string('\u20AC', 100000);
            Send(host, "{\"msgId\":\"7\",\"action\":\"GetDefinition\",\"data\":{\"word\":\"" + word + "\",\"dictionary\":\"d\"}}");
            Assert.Equal(word + ": a word of 100000 letters.", (string)Data(Receive(host))["definition"]);
        }
        finally { Stop(host, app); }
    }

    [Fact]
    public void SetRegistryWritesTheBrowserKeysAndManifestPathsAndRemoveRegistryDeletesThem()
    {
        var folder = Path.Combine(Path.GetTempPath(), "rtw", Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(folder);
        foreach (var manifest in Directory.GetFiles(Bin, "com.belvitra.k3000.readtheweb.*.json"))
            File.Copy(manifest, Path.Combine(folder, Path.GetFileName(manifest)));
        const string chromeKey = @"Software\Google\Chrome\NativeMessagingHosts\com.belvitra.k3000.readtheweb.2";
        const string mozillaKey = @"Software\Mozilla\NativeMessagingHosts\com.belvitra.k3000.readtheweb.2";

        var set = StartHost("-setRegistry \"" + folder + "\"");
        Assert.True(set.WaitForExit(20000));
        Assert.Equal(Path.Combine(folder, "com.belvitra.k3000.readtheweb.chrome.json"), HostKeyPath(chromeKey));
        Assert.Equal(Path.Combine(folder, "com.belvitra.k3000.readtheweb.firefox.json"), HostKeyPath(mozillaKey));
        var chrome = JObject.Parse(File.ReadAllText(Path.Combine(folder, "com.belvitra.k3000.readtheweb.chrome.json")));
        Assert.Equal(folder + "\\K3LocalReadTheWebHost.exe", (string)chrome["path"]);

        var remove = StartHost("-removeRegistry");
        Assert.True(remove.WaitForExit(20000));
        Assert.Null(HostKeyPath(chromeKey));
        Assert.Null(HostKeyPath(mozillaKey));
    }

    [Fact]
    public void StartsTheMainApplicationFromItsRegistryPathWhenNothingListens()
    {
        // an installed main application: the stand-in under the name the host starts
        var install = Path.Combine(Path.GetTempPath(), "rtw", Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(install);
        File.Copy(Path.Combine(Bin, "K3000SimulatorForRtw.exe"), Path.Combine(install, "welnemex 3000.exe"));
        foreach (var dll in new[] { "K3LocalReadTheWebHost.exe", "Newtonsoft.Json.dll" })
            File.Copy(Path.Combine(Bin, dll), Path.Combine(install, dll));
        const string appPaths = @"SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\Welnemex 3000.exe";
        using (var view = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64))
        using (var key = view.CreateSubKey(appPaths))
            key.SetValue("", Path.Combine(install, "welnemex 3000.exe"));

        var host = StartHost();
        try
        {
            Send(host, "{\"msgId\":\"7\",\"action\":\"Authenticate\",\"data\":{\"username\":\"ann\",\"password\":\"secret\"}}");
            var reply = Receive(host);
            Assert.Equal("7", (string)reply["msgId"]);
            Assert.Equal("ann", (string)Data(reply)["displayName"]);
            Assert.Null(Data(reply)["processId"]);
        }
        finally
        {
            host.StandardInput.Close();   // the host stops the application it started as it ends
            if (!host.WaitForExit(10000)) Stop(host);
            using (var view = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64))
                view.DeleteSubKeyTree(appPaths, false);
        }
    }
}
