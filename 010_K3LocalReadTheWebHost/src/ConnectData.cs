using System;

namespace K3LocalReadTheWebHost
{
  /// <summary>
  /// Defines the host name and port of a connection.
  /// </summary>
  class ConnectData
  {
    public string HostName { get; set; }
    public Int32 Port { get; set; }
  }
}
