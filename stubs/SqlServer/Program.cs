// Stand-in for SQL Server, which cannot be had here. A TDS listener on 127.0.0.1 that accepts any
// SQL login and runs what the profilers and the sample programs send on SQLite, over the small
// made-up AdventureWorks database in AdventureWorks.sql. Usage: SqlServer [port] (1433 by default).
using System.Collections.Concurrent;
using System.Net;
using System.Net.Sockets;
using System.Text;

namespace SqlServerStandIn;

static class Program
{
    static int _nextSpid = 51;

    static void Main(string[] args)
    {
        int port = args.Length > 0 ? int.Parse(args[0]) : 1433;
        Database.Create(Path.Combine(AppContext.BaseDirectory, "AdventureWorks.sql"));
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{port}");
        while (true)
        {
            TcpClient client = listener.AcceptTcpClient();
            var session = new Session(Interlocked.Increment(ref _nextSpid));
            new Thread(() => Serve(client, session)) { IsBackground = true }.Start();
        }
    }

    static void Serve(TcpClient client, Session session)
    {
        Session.All[session.Spid] = session;
        try
        {
            using (client)
            using (session)
            {
                var tds = new TdsStream(client.GetStream());
                while (tds.ReadMessage() is var (type, data))
                {
                    var output = new TokenWriter();
                    int packetSize = 0;
                    switch (type)
                    {
                        case 0x12: Prelogin(output); break;
                        case 0x10: packetSize = Login(data, output); break;
                        case 0x01: session.RunBatch(Encoding.Unicode.GetString(data, HeadersLength(data), data.Length - HeadersLength(data)), output); break;
                        case 0x03: session.RunRpc(Body(data), output); break;
                        case 0x0E: session.RunTransactionRequest(Body(data), output); break;
                        // Attention only gets a done token with the attention flag: the batch has
                        // already run to its end, so nothing is cancelled as it would be in SQL
                        // Server.
                        case 0x06: output.Done(0xFD, TokenWriter.DoneAttention, 0, 0); break;
                        default: continue;
                    }
                    tds.WriteMessage(0x04, output.ToArray());
                    if (packetSize > 0) tds.PacketSize = packetSize;
                }
            }
        }
        catch (IOException) { }
        catch (Exception e) { Console.Error.WriteLine(e); }
        finally { Session.All.TryRemove(session.Spid, out _); }
    }

    /// <summary>The ALL_HEADERS block that starts batches, RPCs and transaction requests.</summary>
    static int HeadersLength(byte[] data) => data.Length >= 4 ? BitConverter.ToInt32(data, 0) : 0;

    /// <summary>A reader over what follows the ALL_HEADERS block.</summary>
    static BinaryReader Body(byte[] data) => new BinaryReader(new MemoryStream(data, HeadersLength(data), data.Length - HeadersLength(data)), Encoding.Unicode);

    /// <summary>PRELOGIN answer: version 10.50.1600, encryption not supported, no MARS.</summary>
    static void Prelogin(TokenWriter output)
    {
        byte[] options = { 0x00, 0, 21, 0, 6, 0x01, 0, 27, 0, 1, 0x02, 0, 28, 0, 1, 0x04, 0, 29, 0, 1, 0xFF };
        output.W.Write(options);
        output.W.Write(new byte[] { 10, 50, 0x06, 0x40, 0, 0 });
        output.W.Write(new byte[] { 2, 0, 0 });
    }

    /// <summary>LOGIN7 answer: any SQL login is accepted.</summary>
    static int Login(byte[] data, TokenWriter output)
    {
        int packetSize = BitConverter.ToInt32(data, 8);
        string database = ReadLoginString(data, 68);
        // An empty database name falls back to AdventureWorks, where SQL Server would use the
        // login's default database.
        if (database.Length == 0) database = "AdventureWorks";
        output.EnvChange(1, database, "master");
        output.EnvChange(7, TokenWriter.Collation, Array.Empty<byte>());
        output.EnvChange(2, "us_english", "");
        // Any requested packet size is accepted and echoed back, while SQL Server limits it to
        // 32767 bytes.
        output.EnvChange(4, packetSize.ToString(), "4096");
        output.Message(false, 5701, 2, 0, $"Changed database context to '{database}'.");
        var ack = new TokenWriter();
        ack.W.Write((byte)1);
        ack.W.Write(new byte[] { 0x74, 0x00, 0x00, 0x04 });
        ack.BVarChar("Microsoft SQL Server");
        ack.W.Write(new byte[] { 10, 50, 0x06, 0x40 });
        output.Token(0xAD, ack);
        output.Done(0xFD, 0, 0, 0);
        return packetSize;
    }

    static string ReadLoginString(byte[] data, int at)
    {
        int offset = BitConverter.ToUInt16(data, at), length = BitConverter.ToUInt16(data, at + 2);
        return Encoding.Unicode.GetString(data, offset, length * 2);
    }
}
