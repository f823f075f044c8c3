/*
 * Plain data holder for one voice: its name, numeric id, rate range and language.
 */
namespace K3LocalReadTheWebHost
{
    public class RtwVoiceData
    {
        public string Name { get; set; }
        public short Id { get; set; }
        public int MinRate { get; set; }
        public int MaxRate { get; set; }
        public string Language { get; set; }
    }
}
