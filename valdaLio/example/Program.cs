// Example: starts a valdaLio server on a port (default 9000) and shows every line its clients send.
// Try it with: nc localhost 9000   (first line: the client's name, then any text)
using System;
using System.IO;
using System.Net.Sockets;

int port = args.Length > 0 ? int.Parse(args[0]) : 9000;
var server = new valdaLio.valdaLio(port);
server.ServerOn += (s, on) => Console.WriteLine(on ? $"Server listening on port {port}" : "Server stopped");
server.ClientsChanged += (s, count, name) => Console.WriteLine($"Clients: {count} ({name})");
await server.Start();

// The example watches as a client itself: each line a client sends reaches it as "name: text".
var watcher = new TcpClient("localhost", port);
var writer = new StreamWriter(watcher.GetStream()) { AutoFlush = true };
writer.WriteLine("example");
var reader = new StreamReader(watcher.GetStream());
Console.WriteLine("Press Ctrl+C to stop.");
string line;
while ((line = reader.ReadLine()) != null)
    if (!line.StartsWith("example: "))
        Console.WriteLine(line);
