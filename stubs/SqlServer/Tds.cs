// Stand-in for SQL Server (see Program.cs): the TDS packets and tokens that it reads and writes.
using System.Net.Sockets;
using System.Text;

namespace SqlServerStandIn;

/// <summary>Reads whole TDS messages and writes responses split into packets.</summary>
class TdsStream
{
    readonly NetworkStream _net;
    public int PacketSize = 4096;

    public TdsStream(NetworkStream net) { _net = net; }

    /// <summary>Reads one message (all packets up to end-of-message); null when the client left.</summary>
    public (byte type, byte[] data)? ReadMessage()
    {
        var data = new MemoryStream();
        byte type = 0;
        while (true)
        {
            byte[] header = ReadExactly(8);
            if (header == null) return null;
            type = header[0];
            int length = (header[2] << 8) | header[3];
            byte[] body = ReadExactly(length - 8);
            if (body == null) return null;
            data.Write(body);
            if ((header[1] & 1) != 0) return (type, data.ToArray());
        }
    }

    byte[] ReadExactly(int count)
    {
        var buffer = new byte[count];
        int read = 0;
        while (read < count)
        {
            int n = _net.Read(buffer, read, count - read);
            if (n == 0) return null;
            read += n;
        }
        return buffer;
    }

    public void WriteMessage(byte type, byte[] data)
    {
        int max = PacketSize - 8, offset = 0;
        byte packetId = 1;
        do
        {
            int n = Math.Min(max, data.Length - offset);
            bool last = offset + n >= data.Length;
            var packet = new byte[n + 8];
            packet[0] = type;
            packet[1] = (byte)(last ? 1 : 0);
            packet[2] = (byte)((n + 8) >> 8);
            packet[3] = (byte)(n + 8);
            // Header bytes 4 and 5 stay zero here, whereas a real SQL Server puts its session id
            // (SPID) there; byte 7, the window, is zero in both.
            packet[6] = packetId++;
            Array.Copy(data, offset, packet, 8, n);
            _net.Write(packet);
            offset += n;
        } while (offset < data.Length);
        _net.Flush();
    }
}

/// <summary>Builds the token stream of one response.</summary>
class TokenWriter
{
    public readonly MemoryStream Buffer = new MemoryStream();
    public readonly BinaryWriter W;
    public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };

    public TokenWriter() { W = new BinaryWriter(Buffer, Encoding.Unicode); }

    public void BVarChar(string s) { W.Write((byte)s.Length); W.Write(Encoding.Unicode.GetBytes(s)); }
    public void UsVarChar(string s) { W.Write((ushort)s.Length); W.Write(Encoding.Unicode.GetBytes(s)); }

    public void EnvChange(byte type, string newValue, string oldValue)
    {
        var body = new TokenWriter();
        body.W.Write(type);
        body.BVarChar(newValue);
        body.BVarChar(oldValue);
        Token(0xE3, body);
    }

    public void EnvChange(byte type, byte[] newValue, byte[] oldValue)
    {
        var body = new TokenWriter();
        body.W.Write(type);
        body.W.Write((byte)newValue.Length); body.W.Write(newValue);
        body.W.Write((byte)oldValue.Length); body.W.Write(oldValue);
        Token(0xE3, body);
    }

    /// <summary>A token whose body starts with its length.</summary>
    public void Token(byte token, TokenWriter body)
    {
        W.Write(token);
        W.Write((ushort)body.Buffer.Length);
        W.Write(body.Buffer.ToArray());
    }

    /// <summary>INFO (0xAB) or ERROR (0xAA) token.</summary>
    public void Message(bool error, int number, byte state, byte severity, string text)
    {
        var body = new TokenWriter();
        body.W.Write(number);
        body.W.Write(state);
        body.W.Write(severity);
        body.UsVarChar(text);
        // The server name is fixed to SQLSTANDIN, the procedure name is empty and the line number
        // is 1, where a real SQL Server sends its own instance name and the batch line that raised
        // the message.
        body.BVarChar("SQLSTANDIN");
        body.BVarChar("");
        body.W.Write(1);
        Token((byte)(error ? 0xAA : 0xAB), body);
    }

    public const ushort DoneMore = 0x1, DoneError = 0x2, DoneCount = 0x10, DoneAttention = 0x20;

    /// <summary>DONE (0xFD), DONEPROC (0xFE) or DONEINPROC (0xFF).</summary>
    public void Done(byte token, ushort status, ushort command, long rows)
    {
        W.Write(token);
        W.Write(status);
        W.Write(command);
        W.Write(rows);
    }

    public byte[] ToArray() => Buffer.ToArray();
}
