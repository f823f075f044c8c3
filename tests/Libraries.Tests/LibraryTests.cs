using System;
using System.IO;
using System.Linq;
using FileBackedMap;
using FileBackedQueue;
using IxvaTec.Logging;
using K3LocalReadTheWebHost;
using Newtonsoft.Json.Linq;
using Xunit;

public class LibraryTests
{
    static string NewFolder()
    {
        var dir = Path.Combine(Path.GetTempPath(), "libtests", Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(dir);
        return dir;
    }

    [Fact]
    public void QueueComesBackFromItsFileAfterAReload()
    {
        var file = Path.Combine(NewFolder(), "queue.txt");
        var queue = new FBQueue<string>(file);
        queue.Enqueue("first");
        queue.Enqueue("second");

        var reloaded = new FBQueue<string>(file);
        Assert.True(reloaded.QueueExists());
        Assert.Equal("first", reloaded.Dequeue());

        // the dequeue was written back: a third reader sees only what is left
        Assert.Equal(new[] { "second" }, new FBQueue<string>(file).ToArray());
        reloaded.Dequeue();
        Assert.False(File.Exists(file));
    }

    [Fact]
    public void MapComesBackFromItsFileAfterAReload()
    {
        var file = Path.Combine(NewFolder(), "versions.k3v");
        var map = new FBMap<string, int>(file);
        map.Add("prefs", 3);
        map.Add("words", 7);
        map.Remove("words");

        var reloaded = new FBMap<string, int>(file);
        Assert.True(reloaded.MapExists());
        Assert.Equal(3, reloaded["prefs"]);
        Assert.False(reloaded.ContainsKey("words"));
    }

    [Serializable]
    class OtherRecord : System.Runtime.Serialization.IDeserializationCallback
    {
        public static bool Built;
        public void OnDeserialization(object sender) { Built = true; }
    }

    [Fact]
    public void QueueAndMapFilesThatNameAnotherTypeAreRefusedBeforeItIsBuilt()
    {
        // a file written the way both classes write theirs, holding a record of another type
        var file = Path.Combine(NewFolder(), "other.dat");
        var stream = new MemoryStream();
        new System.Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(stream, new OtherRecord());
        File.WriteAllBytes(file, System.Security.Cryptography.ProtectedData.Protect(stream.ToArray(), new byte[7], System.Security.Cryptography.DataProtectionScope.LocalMachine));

        Assert.Throws<System.Runtime.Serialization.SerializationException>(() => new FBQueue<string>(file));
        Assert.Throws<System.Runtime.Serialization.SerializationException>(() => new FBMap<string, int>(file));
        Assert.False(OtherRecord.Built);
    }

    [Fact]
    public void PictureDictionaryFindsByKeywordStemAndSynonym()
    {
        var dir = NewFolder();
        var index = Path.Combine(dir, "index.xml");
        File.WriteAllText(index,
            "<index>" +
            "<entry><id>1</id><keyword>cat</keyword><category>animals</category><subcategory>pets</subcategory><synonyms>kitten|puss</synonyms></entry>" +
            "<entry><id>2</id><keyword>berry</keyword><category>food</category><subcategory>fruit</subcategory><synonyms>fruit</synonyms></entry>" +
            "<entry><id>3</id><keyword>ice cream</keyword><category>food</category><subcategory>sweets</subcategory><synonyms>gelato</synonyms></entry>" +
            "</index>");
        var dictionary = new IndexedPictureDictionary.IndexedPictureDictionary(index, dir);
        Assert.True(dictionary.Ready);

        Assert.Equal(new[] { "1" }, dictionary.Search("Cat").Select(e => e.Id));
        Assert.Equal(new[] { "3" }, dictionary.Search("cream").Select(e => e.Id));
        var stemmed = dictionary.Search("berries").Single();
        Assert.Equal("2", stemmed.Id);
        Assert.Equal("berry", stemmed.SearchTerm);
        Assert.Equal("1", dictionary.Search("kitten").Single().Id);
        // Wildcards and brackets in a search word are plain characters.
        Assert.Empty(dictionary.Search("c*t [a]"));

        dictionary.PerformSynonymSearch = false;
        Assert.Empty(dictionary.Search("kitten"));
        Assert.Empty(dictionary.Search("dog"));
    }

    [Fact]
    public void FileLoggerRollsItsFileOverAtTheSizeLimit()
    {
        var dir = NewFolder();
        var logger = new FileLogger(dir, "Roll.log", LoggingLevel.Info, LoggingFormat.MessageOnly, 8, 2, true, false, null, false);
        var line = new string('x', 1000);
        for (int i = 0; i < 30; i++)
        {
            logger.Log(false, LoggingLevel.Info, line, null);
        }
        logger.Log(false, LoggingLevel.Verbose, "too detailed", null);
        // Without arguments the text is written as it is, braces and all.
        logger.Log(false, LoggingLevel.Info, "plain {text}");

        var current = logger.LogName;
        var files = Directory.GetFiles(Path.GetDirectoryName(current), "Roll*.log").Select(Path.GetFileName).OrderBy(n => n).ToArray();
        Assert.Equal(new[] { "Roll.1.log", "Roll.2.log", "Roll.log" }, files);
        Assert.True(new FileInfo(current).Length <= 8 * 1024 + 1002);
        Assert.DoesNotContain("too detailed", File.ReadAllText(current));
        Assert.Contains("plain {text}", File.ReadAllText(current));
    }

    [Fact]
    public void MessageReadsARequestAndChunksItsReply()
    {
        var request = new ReadTheWebMessage("{\"msgId\":\"7\",\"action\":\"GetApiInfo\",\"data\":{\"apiVersion\":1}}");
        Assert.Equal(MessageAction.GetApiInfo, request.messageAction);
        Assert.True(request.ValidateMessage());

        request.SetData(new { text = new string('a', 300) });
        var chunks = request.GeneratedChunkedResponse(200);
        Assert.True(chunks.Count > 1);
        Assert.All(chunks, c => Assert.Equal("7", (string)c["msgId"]));
        Assert.False((bool)chunks.Last()["hasMore"]);
        var joined = string.Concat(chunks.Select(c => (string)c["data"]));
        Assert.Equal(new string('a', 300), (string)JObject.Parse(joined)["text"]);

        var bad = new ReadTheWebMessage("{\"msgId\":\"8\",\"action\":\"Nonsense\"}");
        Assert.False(bad.ValidateMessage());
        Assert.Equal(210, bad.ErrorCode);
    }
}
