// Stand-in for the main application (not in this repo) that the read-the-web host (010) relays
// browser requests to. It listens on K3ServicePort for messages ended by <EOF>, answers each by
// connecting back to the host on K3RtwHostPort, and announces itself with an AuthChanged event
// when it starts. Ports come from the same app settings the host reads. It writes only to standard
// error: started by the host, it shares the host's standard output with the browser.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using K3LocalReadTheWebHost;

namespace K3000SimulatorForRtw
{
    public static class Simulator
    {
        const string Eof = "<EOF>";
        static readonly RtwVoiceData[] Voices = { new RtwVoiceData { Name = "Stand-in Voice", Id = 1, MinRate = 50, MaxRate = 400, Language = "en-US" } };
        static readonly string[] Dictionaries = { "Stand-in Dictionary" };
        static string _user = "Local User";
        static string _licenseType = "Standalone";

        public static void Main(string[] args)
        {
            // -user NAME -pwd PASSWORD: a named user signs in with any non-empty password.
            int u = Array.IndexOf(args, "-user"), p = Array.IndexOf(args, "-pwd");
            bool authenticated = true;
            if (u >= 0 && u + 1 < args.Length)
            {
                _user = args[u + 1];
                authenticated = p >= 0 && p + 1 < args.Length && args[p + 1].Length > 0;
            }

            var listener = new TcpListener(Dns.GetHostAddresses("localhost")[0], ApplicationSettingsHelper.K3ServicePort);
            listener.Start();
            Console.Error.WriteLine("K3000SimulatorForRtw listening on {0}", ApplicationSettingsHelper.K3ServicePort);

            var authChanged = new ReadTheWebMessage { eventId = MessageEvent.AuthChanged.ToString() };
            authChanged.SetAuthChangedData(authenticated, _licenseType, _user, Voices, Voices[0].Name,
                Dictionaries, Dictionaries[0], new string[0], Process.GetCurrentProcess().Id);
            SendToHost(authChanged);

            while (true)
            {
                using (var client = listener.AcceptTcpClient())
                {
                    var text = new StreamReader(client.GetStream(), Encoding.UTF8).ReadToEnd();
                    int end = text.IndexOf(Eof, StringComparison.Ordinal);
                    var request = new ReadTheWebMessage(end >= 0 ? text.Remove(end) : text);
                    Console.Error.WriteLine("K3000SimulatorForRtw received {0}", request.action);
                    var reply = Answer(request);
                    if (reply != null)
                    {
                        SendToHost(reply);
                    }
                }
            }
        }

        static ReadTheWebMessage Answer(ReadTheWebMessage request)
        {
            var reply = new ReadTheWebMessage { messageId = request.messageId, action = request.action };
            switch (request.messageAction)
            {
                case MessageAction.Authenticate:
                    reply.SetAuthenticationData(_licenseType, _user, Voices, Voices[0].Name, Dictionaries,
                        Dictionaries[0], new string[0], Process.GetCurrentProcess().Id);
                    return reply;
                case MessageAction.GetDefinition:
                    var word = request.GetRequestDataField("word").ToString();
                    reply.SetData(new
                    {
                        word,
                        dictionary = request.GetRequestDataField("dictionary").ToString(),
                        definition = string.Format("{0}: a word of {1} letters.", word, word.Length)
                    });
                    return reply;
                case MessageAction.GetSpeech:
                    var speech = request.GetRequestDataField("text").ToString();
                    int position = 0, timeMs = 0;
                    foreach (var w in speech.Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries))
                    {
                        position = speech.IndexOf(w, position, StringComparison.Ordinal);
                        reply.AddAudioCuepoint(timeMs, position, w.Length);
                        position += w.Length;
                        timeMs += 300;
                    }
                    reply.SetAudioData(Convert.ToBase64String(SilentWave(timeMs)), "wav");
                    return reply;
                default:
                    return null;
            }
        }

        // A mono 16-bit PCM WAV of silence, as long as the cuepoints say the speech lasts.
        static byte[] SilentWave(int milliseconds)
        {
            const int rate = 8000;
            int dataBytes = rate * milliseconds / 1000 * 2;
            var ms = new MemoryStream();
            var w = new BinaryWriter(ms);
            w.Write(Encoding.ASCII.GetBytes("RIFF")); w.Write(36 + dataBytes); w.Write(Encoding.ASCII.GetBytes("WAVEfmt "));
            w.Write(16); w.Write((short)1); w.Write((short)1); w.Write(rate); w.Write(rate * 2); w.Write((short)2); w.Write((short)16);
            w.Write(Encoding.ASCII.GetBytes("data")); w.Write(dataBytes); w.Write(new byte[dataBytes]);
            return ms.ToArray();
        }

        static void SendToHost(ReadTheWebMessage message)
        {
            try
            {
                using (var client = new TcpClient("localhost", ApplicationSettingsHelper.K3RtwHostPort))
                {
                    var stream = client.GetStream();
                    var bytes = Encoding.UTF8.GetBytes(message + Eof);
                    stream.Write(bytes, 0, bytes.Length);
                    client.Client.Shutdown(SocketShutdown.Send);
                    new StreamReader(stream).ReadToEnd();   // the host's ACK
                }
            }
            catch (SocketException e)
            {
                Console.Error.WriteLine("K3000SimulatorForRtw: no host listening ({0})", e.Message);
            }
        }
    }
}
