// Stand-in for SQL Server, written for this project's adapters: listens on 127.0.0.1 and speaks the part
// of SQL Server's wire protocol (TDS 7.4) that System.Data.SqlClient uses for them. No encryption,
// transactions or MARS. The SQL itself goes to Database, which runs it on SQLite.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using Microsoft.Data.Sqlite;

namespace SqlServer;

public sealed class TdsServer : IDisposable
{
    static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };
    static readonly Encoding Ansi = CodePagesEncodingProvider.Instance.GetEncoding(1252);

    readonly Database database;
    readonly TcpListener listener;
    readonly List<TcpClient> clients = new List<TcpClient>();

    /// <summary>Serves the database kept in the given SQLite file (created from db/rss.sql when it does
    /// not exist yet) on 127.0.0.1 at the given port, once started.</summary>
    public TdsServer(string databaseFile, int port = 1433)
    {
        database = new Database(databaseFile);
        listener = new TcpListener(IPAddress.Loopback, port);
    }

    public void Start()
    {
        listener.Start();
        new Thread(Accept) { IsBackground = true }.Start();
    }

    public void Dispose()
    {
        listener.Stop();
        lock (clients)
            clients.ForEach(client => client.Close());
        lock (database)
            database.Dispose();
    }

    void Accept()
    {
        try
        {
            while (true)
            {
                TcpClient client = listener.AcceptTcpClient();
                lock (clients)
                    clients.Add(client);
                new Thread(() => Serve(client)) { IsBackground = true }.Start();
            }
        }
        catch (SocketException) { }
        catch (ObjectDisposedException) { }
    }

    void Serve(TcpClient client)
    {
        using (client)
        {
            try
            {
                NetworkStream stream = client.GetStream();
                while (ReadMessage(stream) is (byte type, byte[] payload))
                {
                    byte[] reply = type switch
                    {
                        0x12 => new byte[] { 0x00, 0, 11, 0, 6, 0x01, 0, 17, 0, 1, 0xFF, 0x10, 0x00, 0x07, 0xD0, 0x00, 0x00, 0x02 },
                        0x10 => Login(),
                        0x01 => Batch(payload),
                        0x03 => Rpc(payload),
                        0x06 => Tokens(w => Done(w, 0xFD, 0x20, 0, 0)),
                        _ => throw new InvalidDataException($"packet type 0x{type:X2} is not supported"),
                    };
                    Send(stream, reply);
                }
            }
            catch (IOException) { }
            catch (ObjectDisposedException) { }
            catch (InvalidDataException) { }
        }
        lock (clients)
            clients.Remove(client);
    }

    /// <summary>Reads one message, joining its packets; null when the client has gone.</summary>
    static (byte, byte[])? ReadMessage(Stream stream)
    {
        var message = new MemoryStream();
        var header = new byte[8];
        try
        {
            do
            {
                stream.ReadExactly(header);
                var body = new byte[(header[2] << 8 | header[3]) - 8];
                stream.ReadExactly(body);
                message.Write(body);
            }
            while ((header[1] & 0x01) == 0);
        }
        catch (EndOfStreamException)
        {
            return null;
        }
        return (header[0], message.ToArray());
    }

    /// <summary>Sends a reply in packets of at most 4096 bytes.</summary>
    static void Send(Stream stream, byte[] payload)
    {
        int offset = 0;
        byte id = 1;
        do
        {
            int length = Math.Min(4096 - 8, payload.Length - offset);
            var packet = new byte[length + 8];
            packet[0] = 0x04;
            packet[1] = (byte)(offset + length == payload.Length ? 0x01 : 0x00);
            packet[2] = (byte)((length + 8) >> 8);
            packet[3] = (byte)(length + 8);
            packet[6] = id++;
            Array.Copy(payload, offset, packet, 8, length);
            stream.Write(packet);
            offset += length;
        }
        while (offset < payload.Length);
    }

    static byte[] Tokens(Action<BinaryWriter> write)
    {
        var buffer = new MemoryStream();
        using (var writer = new BinaryWriter(buffer))
            write(writer);
        return buffer.ToArray();
    }

    /// <summary>Accepts any login: the collation, LOGINACK and DONE.</summary>
    static byte[] Login() => Tokens(w =>
    {
        w.Write((byte)0xE3);
        w.Write((ushort)8);
        w.Write((byte)7);
        w.Write((byte)5);
        w.Write(Collation);
        w.Write((byte)0);
        const string program = "SQL Server stand-in";
        w.Write((byte)0xAD);
        w.Write((ushort)(10 + 2 * program.Length));
        w.Write(new byte[] { 0x01, 0x74, 0x00, 0x00, 0x04 });
        BVarChar(w, program);
        w.Write(new byte[] { 16, 0, 0x07, 0xD0 });
        Done(w, 0xFD, 0, 0, 0);
    });

    byte[] Batch(byte[] payload)
    {
        int headers = BitConverter.ToInt32(payload, 0);
        return Results(Encoding.Unicode.GetString(payload, headers, payload.Length - headers), new List<SqliteParameter>(), false);
    }

    /// <summary>sp_executesql: the statement, its declarations (not needed), then the named parameters.</summary>
    byte[] Rpc(byte[] payload)
    {
        var reader = new BinaryReader(new MemoryStream(payload));
        reader.BaseStream.Position = reader.ReadInt32();
        if (reader.ReadUInt16() != 0xFFFF || reader.ReadUInt16() != 10)
            throw new InvalidDataException("only sp_executesql is supported");
        reader.ReadUInt16();
        var values = new List<SqliteParameter>();
        while (reader.BaseStream.Position < reader.BaseStream.Length)
        {
            string name = Encoding.Unicode.GetString(reader.ReadBytes(reader.ReadByte() * 2));
            // The status byte is skipped, so a parameter marked for output is treated as input and
            // no value is sent back, whereas SQL Server returns output parameters.
            reader.ReadByte();
            values.Add(new SqliteParameter(name, ReadValue(reader) ?? DBNull.Value));
        }
        return Results((string)values[0].Value, values.Skip(2).ToList(), true);
    }

    static object ReadValue(BinaryReader reader)
    {
        byte type = reader.ReadByte();
        switch (type)
        {
            case 0x26:
                reader.ReadByte();
                return reader.ReadByte() switch { 0 => null, 1 => reader.ReadByte(), 2 => reader.ReadInt16(), 4 => reader.ReadInt32(), _ => reader.ReadInt64() };
            case 0x6F:
                reader.ReadByte();
                return reader.ReadByte() == 0 ? null : Database.DateText(reader.ReadInt32(), reader.ReadUInt32());
            case 0x63:
                reader.ReadInt32();
                reader.ReadBytes(5);
                int length = reader.ReadInt32();
                return length == -1 ? null : Encoding.Unicode.GetString(reader.ReadBytes(length));
            case 0xA5:
            case 0xA7:
            case 0xE7:
                bool large = reader.ReadUInt16() == 0xFFFF;
                if (type != 0xA5)
                    reader.ReadBytes(5);
                byte[] data = large ? ReadPlp(reader) : ReadShort(reader);
                return data == null || type == 0xA5 ? data : (type == 0xE7 ? Encoding.Unicode : Ansi).GetString(data);
            default:
                throw new InvalidDataException($"parameter type 0x{type:X2} is not supported");
        }
    }

    static byte[] ReadShort(BinaryReader reader)
    {
        ushort length = reader.ReadUInt16();
        return length == 0xFFFF ? null : reader.ReadBytes(length);
    }

    static byte[] ReadPlp(BinaryReader reader)
    {
        if (reader.ReadUInt64() == ulong.MaxValue)
            return null;
        var data = new MemoryStream();
        for (uint length; (length = reader.ReadUInt32()) != 0;)
            data.Write(reader.ReadBytes((int)length));
        return data.ToArray();
    }

    /// <summary>Runs the SQL and answers with each statement's rows and count, and the error that
    /// ended it, if one did.</summary>
    byte[] Results(string sql, List<SqliteParameter> parameters, bool rpc)
    {
        var outcomes = new List<Outcome>();
        string error = null;
        // One lock runs every connection's batches one at a time on the single SQLite connection,
        // whereas SQL Server runs sessions side by side.
        lock (database)
        {
            try
            {
                outcomes.AddRange(database.Execute(sql, parameters));
            }
            catch (Exception e)
            {
                error = e.Message;
            }
        }
        byte done = (byte)(rpc ? 0xFF : 0xFD);
        return Tokens(w =>
        {
            foreach (Outcome outcome in outcomes)
            {
                if (outcome.Names != null)
                    ResultSet(w, outcome);
                Done(w, done, (ushort)(outcome.Command == 0 ? 0x01 : 0x11), outcome.Command, outcome.Count);
            }
            if (error != null)
            {
                // Every failure goes out as error 50000, class 16, carrying SQLite's message,
                // whereas SQL Server sends the number and text of its own error.
                Error(w, error);
                Done(w, done, 0x03, 0, 0);
            }
            if (rpc)
            {
                w.Write((byte)0x79);
                w.Write(0);
                Done(w, 0xFE, 0, 0xE0, 0);
            }
            else
                Done(w, 0xFD, 0, 0, 0);
        });
    }

    static void ResultSet(BinaryWriter w, Outcome outcome)
    {
        ColumnType[] types = outcome.Types;
        List<byte[][]> rows = outcome.Rows.Select(row => row.Select((value, i) => Bytes(types[i], value)).ToArray()).ToList();
        bool[] large = types.Select((_, i) => rows.Any(row => row[i]?.Length > 8000)).ToArray();
        w.Write((byte)0x81);
        w.Write((ushort)types.Length);
        for (int i = 0; i < types.Length; i++)
        {
            w.Write(0);
            w.Write((ushort)0x0001);
            if (types[i] == ColumnType.Int)
                w.Write(new byte[] { 0x26, 4 });
            else if (types[i] == ColumnType.DateTime)
                w.Write(new byte[] { 0x6F, 8 });
            else
            {
                w.Write((byte)(types[i] == ColumnType.VarChar ? 0xA7 : types[i] == ColumnType.NVarChar ? 0xE7 : 0xA5));
                w.Write((ushort)(large[i] ? 0xFFFF : 8000));
                if (types[i] != ColumnType.VarBinary)
                    w.Write(Collation);
            }
            BVarChar(w, outcome.Names[i]);
        }
        foreach (byte[][] row in rows)
        {
            w.Write((byte)0xD1);
            for (int i = 0; i < types.Length; i++)
            {
                byte[] value = row[i];
                if (types[i] == ColumnType.Int || types[i] == ColumnType.DateTime)
                    w.Write((byte)(value?.Length ?? 0));
                else if (!large[i])
                    w.Write((ushort)(value?.Length ?? 0xFFFF));
                else
                {
                    w.Write(value == null ? ulong.MaxValue : (ulong)value.Length);
                    if (value?.Length > 0)
                        w.Write((uint)value.Length);
                }
                if (value != null)
                    w.Write(value);
                if (large[i] && value != null)
                    w.Write(0u);
            }
        }
    }

    /// <summary>A value as the bytes of its column's SQL Server type, without their length; null for NULL.</summary>
    static byte[] Bytes(ColumnType type, object value)
    {
        if (value == null)
            return null;
        if (type == ColumnType.Int)
            return BitConverter.GetBytes(Convert.ToInt32(value));
        if (value is byte[] bytes)
            return bytes;
        string text = Convert.ToString(value, CultureInfo.InvariantCulture);
        if (type != ColumnType.DateTime)
            return (type == ColumnType.NVarChar ? Encoding.Unicode : Ansi).GetBytes(text);
        (int days, uint ticks) = Database.DateParts(text);
        return BitConverter.GetBytes(days).Concat(BitConverter.GetBytes(ticks)).ToArray();
    }

    static void Error(BinaryWriter w, string message)
    {
        byte[] token = Tokens(e =>
        {
            e.Write(50000);
            e.Write((byte)1);
            e.Write((byte)16);
            e.Write((ushort)message.Length);
            e.Write(Encoding.Unicode.GetBytes(message));
            BVarChar(e, "localhost");
            BVarChar(e, "");
            e.Write(1);
        });
        w.Write((byte)0xAA);
        w.Write((ushort)token.Length);
        w.Write(token);
    }

    static void Done(BinaryWriter w, byte token, ushort status, ushort command, long count)
    {
        w.Write(token);
        w.Write(status);
        w.Write(command);
        w.Write(count);
    }

    static void BVarChar(BinaryWriter w, string text)
    {
        w.Write((byte)text.Length);
        w.Write(Encoding.Unicode.GetBytes(text));
    }
}
