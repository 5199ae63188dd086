// SqlServerStandIn: a stand-in for Microsoft SQL Server, so that the program's own System.Data.SqlClient
// (under Mono) can run here without SQL Server. It is a TDS listener on 127.0.0.1 that hands every request to
// MariaDB through MySqlConnector and returns MariaDB's answers; it holds no data and no answers of its own.
//
//   SqlServerStandIn <port> "<MySqlConnector connection string to MariaDB>"
//   e.g. SqlServerStandIn 14330 "Server=/run/mysqld/mysqld.sock;Protocol=Unix;User ID=standin;Password=standin"
//
// What it speaks (TDS 7.2 to 7.4, no encryption: pre-login answers ENCRYPT_NOT_SUP):
// - LOGIN7: any SQL user and password; the login's database (Initial Catalog) is the MariaDB database of the
//   same name (found regardless of case, as everywhere a database is named) and the current one; a database
//   MariaDB lacks fails the login (error 4060). The server collation is Korean_Wansung_CI_AS, so the client
//   sends varchar/char/text values in code page 949.
// - RPC calls of stored procedures, named proc, db..proc, db.dbo.proc (brackets allowed): they become
//   CALL `db`.`proc`(?, ...) with the procedure's parameters in the order information_schema.PARAMETERS gives.
//   The caller's parameters are matched by name, case-insensitively, without @ and surrounding spaces; a
//   parameter the caller leaves out goes as NULL; one the procedure lacks is an error (8145), as on SQL Server.
//   OUT/INOUT parameters go through session variables; their values come back to parameters the caller marked
//   as output.
// - A table-valued parameter arrives at the procedure as JSON text: an array of rows, each row an array of
//   the column values in column order (TDS sends no column names), numbers as numbers, bit as 1/0, dates as
//   'yyyy-MM-dd HH:mm:ss.ffffff', binary as hex. The procedure declares it LONGTEXT and reads it with
//   JSON_TABLE(p, '$[*]' COLUMNS (GoodsIdx INT PATH '$[0]', TargetDate DATETIME PATH '$[1]', ...)).
// - Text batches: SET options (SET ARITHABORT ON, SET NOCOUNT ON ...) are no-ops, USE db changes the
//   current database, anything else goes to MariaDB with GETDATE() turned into NOW(3).
// - Results: every result set, its columns typed by MariaDB's column types: TINYINT(1)/BIT(1) -> bit,
//   other integers up to INT -> int, INT UNSIGNED/BIGINT -> bigint, DECIMAL -> decimal(38,s), FLOAT -> real,
//   DOUBLE -> float, text -> nvarchar(n)/nvarchar(max), DATE/DATETIME/TIMESTAMP -> datetime (from 1753 on, as
//   datetime holds), TIME -> time,
//   BLOB/BINARY -> varbinary(n)/varbinary(max); DONE row counts; MariaDB errors as ERROR tokens (class 16;
//   SIGNAL gives 50000 as RAISERROR would, a missing procedure 2812, otherwise MariaDB's error number).
// Not handled: encryption, MARS, transactions by the transaction manager request, sp_executesql and other
// system procedures, sql_variant/xml/udt parameters.
using System.Buffers.Binary;
using System.Data.Common;
using System.Net;
using System.Net.Sockets;
using System.Numerics;
using System.Text;
using System.Text.Json;
using System.Text.RegularExpressions;
using MySqlConnector;

// Serves TDS on loopback with one TdsSession and one MariaDB connection per accepted client, each
// session handling its requests one at a time; the spid given to the sessions starts at 51.
Encoding.RegisterProvider(CodePagesEncodingProvider.Instance);
if (args.Length < 2 || !int.TryParse(args[0], out var port))
{
    Console.Error.WriteLine("usage: SqlServerStandIn <port> \"<MariaDB connection string>\"");
    return 2;
}
var mariaDb = new MySqlConnectionStringBuilder(args[1])
{
    GuidFormat = MySqlGuidFormat.None, ConvertZeroDateTime = true, AllowUserVariables = true, TreatTinyAsBoolean = true,
};
var listener = new TcpListener(IPAddress.Loopback, port);
listener.Start();
Console.WriteLine($"SqlServerStandIn: TDS on 127.0.0.1:{port}, handing requests to MariaDB");
var sessionId = 50;
while (true)
{
    var client = await listener.AcceptTcpClientAsync();
    var session = new TdsSession(client, mariaDb, (ushort)Interlocked.Increment(ref sessionId));
    _ = Task.Run(session.RunAsync);
}

/// <summary>A column (or output value) as it is sent: its TDS type and size.</summary>
enum Kind { Bit, Int, BigInt, Decimal, Real, Float, NVarChar, NVarCharMax, DateTime, Time, VarBinary, VarBinaryMax }
record Column(string Name, Kind Kind, int Size = 0, byte Scale = 0);

/// <summary>The TYPE_INFO of a value the client sends.</summary>
record TypeInfo(byte Type, int MaxLength, byte Precision, byte Scale, byte[]? Collation, List<TypeInfo>? TvpColumns = null,
                List<bool>? TvpDefault = null);

/// <summary>One client connection: reads TDS messages, answers each from MariaDB.</summary>
sealed class TdsSession(TcpClient client, MySqlConnectionStringBuilder mariaDb, ushort spid)
{
    // Korean_Wansung_CI_AS: LCID 0x0412, so the client sends varchar values in code page 949.
    static readonly byte[] ServerCollation = [0x12, 0x04, 0x10, 0x00, 0x00];
    static readonly DateTime Epoch1900 = new(1900, 1, 1);
    const int DoneMore = 0x01, DoneError = 0x02, DoneCount = 0x10, DoneAttention = 0x20;

    readonly NetworkStream stream = client.GetStream();
    int packetSize = 4096;
    byte packetNumber;
    MySqlConnection? db;
    string loginDatabase = "", currentDatabase = "";

    public async Task RunAsync()
    {
        try
        {
            while (true)
            {
                var (type, status, payload) = await ReadMessageAsync();
                if (type < 0) break;
                var w = new TdsWriter();
                try
                {
                    // On a reset-connection flag only the current database goes back to the
                    // login's; SET options, temporary tables and other session state that SQL
                    // Server would reset stay as they are in the MariaDB session.
                    if ((status & 0x08) != 0 && db != null && currentDatabase != loginDatabase) await UseAsync(loginDatabase, w);
                    switch (type)
                    {
                        case 0x12: WritePreLogin(w); break;
                        case 0x10:
                            if (!await LoginAsync(payload, w)) { await SendAsync(w.ToArray()); return; }
                            break;
                        case 0x01: await BatchAsync(payload, w); break;
                        case 0x03: await RpcAsync(payload, w); break;
                        // An attention only gets its acknowledging DONE: messages are read one
                        // after another, so by the time it is read the request it meant to stop
                        // has already been answered and nothing is cancelled, unlike SQL Server.
                        case 0x06: w.Done(0xFD, DoneAttention, 0, 0); break;
                        default: throw new NotSupportedException($"TDS message type 0x{type:X2} is not handled");
                    }
                }
                catch (Exception e) when (e is not (IOException or SocketException or ObjectDisposedException))
                {
                    // Whatever was written for this request is dropped; the client gets the error alone.
                    Console.Error.WriteLine($"session {spid}: {e}");
                    w = new TdsWriter();
                    w.Error(e is MySqlException m ? ErrorNumber(m) : 50000, $"SqlServerStandIn: {e.Message}", "");
                    w.Done(0xFD, DoneError, 0, 0);
                }
                await SendAsync(w.ToArray());
            }
        }
        catch (Exception e) when (e is IOException or SocketException or ObjectDisposedException) { }
        catch (Exception e) { Console.Error.WriteLine($"session {spid}: {e}"); }
        finally
        {
            db?.Dispose();
            client.Dispose();
        }
    }

    // ---------------------------------------------------------------- packets
    async Task<(int Type, int Status, byte[] Payload)> ReadMessageAsync()
    {
        var message = new MemoryStream();
        var header = new byte[8];
        int type = -1, status = 0;
        while (true)
        {
            if (!await ReadExactAsync(header)) return (-1, 0, []);
            if (type < 0) { type = header[0]; status = header[1]; }
            var body = new byte[BinaryPrimitives.ReadUInt16BigEndian(header.AsSpan(2)) - 8];
            if (!await ReadExactAsync(body)) return (-1, 0, []);
            message.Write(body);
            if ((header[1] & 0x01) != 0) return (type, status, message.ToArray());
        }
    }

    async Task<bool> ReadExactAsync(byte[] buffer)
    {
        try { await stream.ReadExactlyAsync(buffer); return true; }
        catch (EndOfStreamException) { return false; }
    }

    async Task SendAsync(byte[] data)
    {
        int chunk = packetSize - 8, offset = 0;
        do
        {
            int n = Math.Min(chunk, data.Length - offset);
            var packet = new byte[n + 8];
            packet[0] = 0x04;
            packet[1] = (byte)(offset + n >= data.Length ? 0x01 : 0x00);
            BinaryPrimitives.WriteUInt16BigEndian(packet.AsSpan(2), (ushort)(n + 8));
            BinaryPrimitives.WriteUInt16BigEndian(packet.AsSpan(4), spid);
            packet[6] = ++packetNumber;
            Array.Copy(data, offset, packet, 8, n);
            await stream.WriteAsync(packet);
            offset += n;
        } while (offset < data.Length);
    }

    // ---------------------------------------------------------------- pre-login and login
    static void WritePreLogin(TdsWriter w)
    {
        // VERSION 6 bytes, ENCRYPTION 1 (ENCRYPT_NOT_SUP), INSTOPT 1, THREADID 0, MARS 1, terminator.
        (byte Token, byte[] Data)[] options =
            [(0x00, [15, 0, 0x07, 0xD0, 0, 0]), (0x01, [0x02]), (0x02, [0x00]), (0x03, []), (0x04, [0x00])];
        int offset = options.Length * 5 + 1;
        foreach (var (token, data) in options)
        {
            w.Byte(token); w.UInt16BE((ushort)offset); w.UInt16BE((ushort)data.Length);
            offset += data.Length;
        }
        w.Byte(0xFF);
        foreach (var (_, data) in options) w.Bytes(data);
    }

    async Task<bool> LoginAsync(byte[] p, TdsWriter w)
    {
        string Field(int at) => Encoding.Unicode.GetString(p, BinaryPrimitives.ReadUInt16LittleEndian(p.AsSpan(at)),
                                                           BinaryPrimitives.ReadUInt16LittleEndian(p.AsSpan(at + 2)) * 2);
        uint version = Math.Min(BinaryPrimitives.ReadUInt32LittleEndian(p.AsSpan(4)), 0x74000004u);
        int requested = BinaryPrimitives.ReadInt32LittleEndian(p.AsSpan(8));
        var database = Field(68);
        if (database.Length == 0) database = mariaDb.Database;
        string? found = null;
        try
        {
            db = new MySqlConnection(new MySqlConnectionStringBuilder(mariaDb.ConnectionString) { Database = "" }.ConnectionString);
            await db.OpenAsync();
            found = database.Length == 0 ? "" : await FindDatabaseAsync(database);
            if (found?.Length > 0) await db.ChangeDatabaseAsync(found);
        }
        catch (MySqlException e)
        {
            database += $" ({e.Message})";
        }
        if (found == null)
        {
            w.Error(4060, $"Cannot open database \"{database}\" requested by the login. The login failed.", "", 11);
            w.Done(0xFD, DoneError, 0, 0);
            return false;
        }
        database = found;
        loginDatabase = currentDatabase = database;
        w.EnvChange(1, database, "master");
        w.EnvChangeBytes(7, ServerCollation, []);
        // LOGINACK: interface SQL_TSQL, the TDS version the client asked for (at most 7.4), program name, version 15.0.2000.
        var ack = new TdsWriter();
        ack.Byte(1); ack.UInt32BE(version); ack.BVarChar("Microsoft SQL Server"); ack.Bytes([15, 0, 0x07, 0xD0]);
        w.Byte(0xAD); w.UInt16((ushort)ack.Length); w.Bytes(ack.ToArray());
        if (requested >= 512 && requested <= 32767) packetSize = requested;
        w.EnvChange(4, packetSize.ToString(), "4096");
        w.Done(0xFD, 0, 0, 0);
        return true;
    }

    async Task EnsureOpenAsync()
    {
        if (db!.State == System.Data.ConnectionState.Open) return;
        await db.CloseAsync();
        await db.OpenAsync();
        if (db.Database != currentDatabase && currentDatabase.Length > 0) await db.ChangeDatabaseAsync(currentDatabase);
    }

    /// <summary>MariaDB's name of a database, found without regard to case as SQL Server finds it; null if none.</summary>
    async Task<string?> FindDatabaseAsync(string name)
    {
        await using var cmd = new MySqlCommand(
            "SELECT SCHEMA_NAME FROM information_schema.SCHEMATA WHERE LOWER(SCHEMA_NAME) = LOWER(@s) ORDER BY SCHEMA_NAME = @s DESC LIMIT 1", db);
        cmd.Parameters.AddWithValue("@s", name);
        return await cmd.ExecuteScalarAsync() as string;
    }

    async Task UseAsync(string database, TdsWriter w)
    {
        await EnsureOpenAsync();
        database = await FindDatabaseAsync(database) ?? database;
        await db!.ChangeDatabaseAsync(database);
        w.EnvChange(1, database, currentDatabase);
        currentDatabase = database;
    }

    static int SkipAllHeaders(byte[] p) =>
        p.Length >= 4 && BinaryPrimitives.ReadInt32LittleEndian(p) is var n && n >= 4 && n <= p.Length ? n : 0;

    // ---------------------------------------------------------------- text batches
    async Task BatchAsync(byte[] p, TdsWriter w)
    {
        int start = SkipAllHeaders(p);
        var sql = Encoding.Unicode.GetString(p, start, p.Length - start).Trim().TrimEnd(';').Trim();
        // Only a batch made entirely of SET statements is skipped; a SET mixed with other
        // statements goes to MariaDB with the rest of the batch.
        if (Regex.IsMatch(sql, @"^(SET\s+[A-Z_]+(\s*,\s*[A-Z_]+)*\s+(ON|OFF|\d+)\s*;?\s*)+$", RegexOptions.IgnoreCase))
        {
            w.Done(0xFD, 0, 0, 0);
            return;
        }
        try
        {
            await EnsureOpenAsync();
            // USE is handled only when it is the whole batch; a USE followed by more statements is
            // passed to MariaDB with them and does not update currentDatabase.
            var use = Regex.Match(sql, @"^USE\s+\[?([^\]\s;]+)\]?$", RegexOptions.IgnoreCase);
            if (use.Success)
            {
                await UseAsync(use.Groups[1].Value, w);
                w.Done(0xFD, 0, 0, 0);
                return;
            }
            // Apart from GETDATE, nothing is translated: any other T-SQL syntax reaches MariaDB as
            // written.
            var text = Regex.Replace(sql, @"\bGETDATE\s*\(\s*\)", "NOW(3)", RegexOptions.IgnoreCase);
            await using var cmd = new MySqlCommand(text, db);
            await using var reader = await cmd.ExecuteReaderAsync();
            await WriteResultsAsync(reader, w, 0xFD);
            // A batch of several statements gets a single closing DONE carrying the reader's
            // RecordsAffected, where SQL Server reports a count for each statement.
            w.Done(0xFD, reader.RecordsAffected >= 0 ? DoneCount : 0, 0, Math.Max(reader.RecordsAffected, 0));
        }
        catch (MySqlException e)
        {
            w.Error(ErrorNumber(e), e.Message, "");
            w.Done(0xFD, DoneError, 0, 0);
        }
    }

    // ---------------------------------------------------------------- stored procedure calls
    record Parameter(string Name, byte Status, object? Value);

    async Task RpcAsync(byte[] p, TdsWriter w)
    {
        int pos = SkipAllHeaders(p);
        string procName;
        ushort nameLength = BinaryPrimitives.ReadUInt16LittleEndian(p.AsSpan(pos)); pos += 2;
        if (nameLength == 0xFFFF)
        {
            // A procedure sent by id, such as sp_executesql, gets this made-up name, matches no
            // MariaDB procedure and is answered with error 2812.
            procName = $"system procedure {BinaryPrimitives.ReadUInt16LittleEndian(p.AsSpan(pos))}"; pos += 2;
        }
        else
        {
            procName = Encoding.Unicode.GetString(p, pos, nameLength * 2); pos += nameLength * 2;
        }
        pos += 2; // option flags
        var parameters = new List<Parameter>();
        try
        {
            // Reading stops at a batch or no-exec flag, so when several RPCs come in one message
            // only the first one runs; SQL Server runs each of them.
            while (pos < p.Length && p[pos] is not (0x80 or 0xFF or 0xFE))
            {
                int length = p[pos++];
                var name = Encoding.Unicode.GetString(p, pos, length * 2); pos += length * 2;
                byte status = p[pos++];
                var info = ReadTypeInfo(p, ref pos);
                parameters.Add(new Parameter(name, status, ReadValue(p, ref pos, info)));
            }
        }
        catch (Exception e) when (e is not IOException)
        {
            w.Error(8016, $"SqlServerStandIn could not read the parameters of {procName}: {e.Message}", procName);
            w.Done(0xFE, DoneError, 0, 0);
            return;
        }
        try
        {
            await EnsureOpenAsync();
            await CallAsync(procName, parameters, w);
        }
        catch (MySqlException e)
        {
            w.Error(ErrorNumber(e), e.Message, procName);
            w.Done(0xFE, DoneError, 0, 0);
        }
        catch (StandInError e)
        {
            w.Error(e.Number, e.Message, procName);
            w.Done(0xFE, DoneError, 0, 0);
        }
    }

    sealed class StandInError(int number, string message) : Exception(message) { public int Number { get; } = number; }

    async Task CallAsync(string procName, List<Parameter> parameters, TdsWriter w)
    {
        // The owner part of owner.proc and db.owner.proc is dropped, since MariaDB has no schemas
        // inside a database; dbo or any other owner names the same procedure.
        var parts = procName.Split(';')[0].Split('.').Select(s => s.Trim().Trim('[', ']', '"', '`')).ToArray();
        var (schema, name) = parts.Length switch
        {
            1 or 2 => (currentDatabase, parts[^1]),
            3 => (parts[0].Length > 0 ? parts[0] : currentDatabase, parts[2]),
            _ => (parts[^3], parts[^1]),
        };
        var (routineSchema, routineName, declared) = await FindProcedureAsync(schema, name);
        if (routineName == null && await FindDatabaseAsync(schema) is { } other && other != schema)
            (routineSchema, routineName, declared) = await FindProcedureAsync(other, name);
        if (routineName == null) throw new StandInError(2812, $"Could not find stored procedure '{procName}'.");

        // Values by name (or by position for unnamed ones); what the caller leaves out is NULL.
        var values = new object?[declared.Count];
        var outputs = new Dictionary<int, int>(); // procedure's index -> caller's ordinal
        for (int i = 0; i < parameters.Count; i++)
        {
            var key = parameters[i].Name.Trim().TrimStart('@').Trim();
            int index = key.Length == 0 ? i : declared.FindIndex(d => string.Equals(d.Name, key, StringComparison.OrdinalIgnoreCase));
            if (index < 0 || index >= declared.Count)
                throw new StandInError(8145, $"{parameters[i].Name.Trim()} is not a parameter for procedure {routineName}.");
            values[index] = parameters[i].Value;
            if ((parameters[i].Status & 0x01) != 0) outputs[index] = i;
        }
        // OUT/INOUT ones first go into session variables (SET @v = ?), so the ? come in that order.
        var sql = new StringBuilder();
        var arguments = new List<string>();
        await using var cmd = new MySqlCommand { Connection = db, CommandTimeout = 0 };
        for (int i = 0; i < declared.Count; i++)
        {
            if (declared[i].Mode == "IN") continue;
            sql.Append($"SET @__standin_{i} = ?; ");
            cmd.Parameters.Add(new MySqlParameter { Value = values[i] ?? DBNull.Value });
        }
        for (int i = 0; i < declared.Count; i++)
        {
            if (declared[i].Mode != "IN") { arguments.Add($"@__standin_{i}"); continue; }
            arguments.Add("?");
            cmd.Parameters.Add(new MySqlParameter { Value = values[i] ?? DBNull.Value });
        }
        cmd.CommandText = sql + $"CALL `{routineSchema}`.`{routineName}`({string.Join(", ", arguments)})";
        int affected;
        await using (var reader = await cmd.ExecuteReaderAsync())
        {
            await WriteResultsAsync(reader, w, 0xFF);
            affected = reader.RecordsAffected;
        }
        // The return status is always 0, whatever the procedure does; a SQL Server RETURN value
        // has no counterpart in the MariaDB CALL.
        w.Byte(0x79); w.Int32(0); // RETURNSTATUS 0
        if (outputs.Count > 0)
        {
            await using var get = new MySqlCommand("SELECT " + string.Join(", ", outputs.Keys.Select(i => $"@__standin_{i}")), db);
            await using var r = await get.ExecuteReaderAsync();
            await r.ReadAsync();
            int column = 0;
            foreach (var ordinal in outputs.Values)
            {
                var c = Describe(r, column);
                w.Byte(0xAC); w.UInt16((ushort)ordinal); w.BVarChar(parameters[ordinal].Name.Trim()); w.Byte(0x01);
                w.UInt32(0); w.UInt16(0x0001); WriteTypeInfo(w, c);
                WriteValue(w, c, r.IsDBNull(column) ? null : r.GetValue(column));
                column++;
            }
        }
        w.Done(0xFE, affected >= 0 ? DoneCount : 0, 0xE0, Math.Max(affected, 0));
    }

    /// <summary>The procedure's own schema and name, and its parameters in order; a null name if there is none.</summary>
    async Task<(string? Schema, string? Name, List<(string Name, string Mode)> Parameters)> FindProcedureAsync(string schema, string name)
    {
        string? routineSchema = null, routineName = null;
        var declared = new List<(string Name, string Mode)>();
        await using var lookup = new MySqlCommand(
            "SELECT ROUTINE_SCHEMA, ROUTINE_NAME FROM information_schema.ROUTINES WHERE ROUTINE_TYPE = 'PROCEDURE' AND ROUTINE_SCHEMA = @s AND ROUTINE_NAME = @n; " +
            "SELECT PARAMETER_NAME, PARAMETER_MODE FROM information_schema.PARAMETERS WHERE ROUTINE_TYPE = 'PROCEDURE' AND SPECIFIC_SCHEMA = @s AND SPECIFIC_NAME = @n AND ORDINAL_POSITION > 0 ORDER BY ORDINAL_POSITION", db);
        lookup.Parameters.AddWithValue("@s", schema);
        lookup.Parameters.AddWithValue("@n", name);
        await using var r = await lookup.ExecuteReaderAsync();
        if (await r.ReadAsync()) { routineSchema = r.GetString(0); routineName = r.GetString(1); }
        await r.NextResultAsync();
        while (await r.ReadAsync()) declared.Add((r.GetString(0), r.GetString(1)));
        return (routineSchema, routineName, declared);
    }

    static int ErrorNumber(MySqlException e) => e.Number switch { 1644 => 50000, 1305 => 2812, var n => n };

    // ---------------------------------------------------------------- results
    static async Task WriteResultsAsync(MySqlDataReader reader, TdsWriter w, byte doneToken)
    {
        do
        {
            if (reader.FieldCount == 0) continue;
            var columns = Enumerable.Range(0, reader.FieldCount).Select(i => Describe(reader, i)).ToArray();
            w.Byte(0x81); w.UInt16((ushort)columns.Length);
            foreach (var c in columns)
            {
                w.UInt32(0); w.UInt16(0x0001); // user type, flags: nullable
                WriteTypeInfo(w, c);
                w.BVarChar(c.Name.Length > 128 ? c.Name[..128] : c.Name);
            }
            long rows = 0;
            var values = new object[columns.Length];
            while (await reader.ReadAsync())
            {
                reader.GetValues(values);
                w.Byte(0xD1);
                for (int i = 0; i < columns.Length; i++) WriteValue(w, columns[i], values[i] is DBNull ? null : values[i]);
                rows++;
            }
            w.Done(doneToken, DoneMore | DoneCount, 0xC1, rows);
        } while (await reader.NextResultAsync());
    }

    static Column Describe(MySqlDataReader reader, int i)
    {
        var schema = (MySqlDbColumn)reader.GetColumnSchema()[i];
        var name = reader.GetName(i);
        long size = schema.ColumnSize ?? 0;
        var type = reader.GetFieldType(i);
        if (schema.ProviderType == MySqlDbType.Bit) return new(name, size <= 1 ? Kind.Bit : Kind.BigInt);
        return Type.GetTypeCode(type) switch
        {
            TypeCode.Boolean => new(name, Kind.Bit),
            TypeCode.SByte or TypeCode.Byte or TypeCode.Int16 or TypeCode.UInt16 or TypeCode.Int32 => new(name, Kind.Int),
            TypeCode.UInt32 or TypeCode.Int64 or TypeCode.UInt64 => new(name, Kind.BigInt),
            TypeCode.Decimal => new(name, Kind.Decimal, 0, (byte)Math.Clamp(schema.NumericScale ?? 0, 0, 28)),
            TypeCode.Single => new(name, Kind.Real),
            TypeCode.Double => new(name, Kind.Float),
            TypeCode.DateTime => new(name, Kind.DateTime),
            _ when type == typeof(TimeSpan) => new(name, Kind.Time),
            _ when type == typeof(byte[]) => size is > 0 and <= 8000 ? new(name, Kind.VarBinary, (int)size) : new(name, Kind.VarBinaryMax),
            _ => size is > 0 and <= 4000 ? new(name, Kind.NVarChar, (int)size) : new(name, Kind.NVarCharMax),
        };
    }

    static void WriteTypeInfo(TdsWriter w, Column c)
    {
        switch (c.Kind)
        {
            case Kind.Bit: w.Byte(0x68); w.Byte(1); break;
            case Kind.Int: w.Byte(0x26); w.Byte(4); break;
            case Kind.BigInt: w.Byte(0x26); w.Byte(8); break;
            case Kind.Decimal: w.Byte(0x6A); w.Byte(17); w.Byte(38); w.Byte(c.Scale); break;
            case Kind.Real: w.Byte(0x6D); w.Byte(4); break;
            case Kind.Float: w.Byte(0x6D); w.Byte(8); break;
            case Kind.DateTime: w.Byte(0x6F); w.Byte(8); break;
            case Kind.Time: w.Byte(0x29); w.Byte(7); break;
            case Kind.NVarChar: w.Byte(0xE7); w.UInt16((ushort)(c.Size * 2)); w.Bytes(ServerCollation); break;
            case Kind.NVarCharMax: w.Byte(0xE7); w.UInt16(0xFFFF); w.Bytes(ServerCollation); break;
            case Kind.VarBinary: w.Byte(0xA5); w.UInt16((ushort)c.Size); break;
            case Kind.VarBinaryMax: w.Byte(0xA5); w.UInt16(0xFFFF); break;
        }
    }

    static void WriteValue(TdsWriter w, Column c, object? v)
    {
        bool plp = c.Kind is Kind.NVarCharMax or Kind.VarBinaryMax;
        if (v == null)
        {
            if (plp) w.UInt64(ulong.MaxValue);
            else if (c.Kind is Kind.NVarChar or Kind.VarBinary) w.UInt16(0xFFFF);
            else w.Byte(0);
            return;
        }
        switch (c.Kind)
        {
            case Kind.Bit: w.Byte(1); w.Byte(Convert.ToBoolean(v) ? (byte)1 : (byte)0); break;
            case Kind.Int: w.Byte(4); w.Int32(Convert.ToInt32(v)); break;
            // BIGINT UNSIGNED values above long.MaxValue go out wrapped: 9223372036854775808
            // arrives at the client as -9223372036854775808.
            case Kind.BigInt: w.Byte(8); w.Int64(v is ulong u ? unchecked((long)u) : Convert.ToInt64(v)); break;
            case Kind.Real: w.Byte(4); w.Bytes(BitConverter.GetBytes(Convert.ToSingle(v))); break;
            case Kind.Float: w.Byte(8); w.Bytes(BitConverter.GetBytes(Convert.ToDouble(v))); break;
            case Kind.Decimal:
            {
                var d = Convert.ToDecimal(v);
                var unscaled = BigInteger.Abs(new BigInteger(Math.Round(d, c.Scale) * Pow10(c.Scale)));
                var bytes = new byte[16];
                unscaled.TryWriteBytes(bytes, out _, isUnsigned: true);
                w.Byte(17); w.Byte(d < 0 ? (byte)0 : (byte)1); w.Bytes(bytes);
                break;
            }
            case Kind.DateTime:
            {
                var d = v is DateTimeOffset o ? o.DateTime : Convert.ToDateTime(v);
                if (d < new DateTime(1753, 1, 1)) d = new DateTime(1753, 1, 1);
                int days = (d.Date - Epoch1900).Days;
                long ticks = (long)Math.Round(d.TimeOfDay.Ticks * 300.0 / TimeSpan.TicksPerSecond);
                if (ticks >= 300L * 86400) { days++; ticks = 0; }
                w.Byte(8); w.Int32(days); w.UInt32((uint)ticks);
                break;
            }
            case Kind.Time:
            {
                // A MariaDB TIME outside one day is folded into a single day, as SQL Server's time
                // holds: 25:30 goes out as 01:30, and -01:00 gives -1 h modulo a day, plus 24 h,
                // so 23:00.
                long ticks = ((TimeSpan)v).Ticks % TimeSpan.TicksPerDay;
                if (ticks < 0) ticks += TimeSpan.TicksPerDay;
                w.Byte(5); w.Bytes(BitConverter.GetBytes(ticks).AsSpan(0, 5).ToArray());
                break;
            }
            default:
            {
                var bytes = v as byte[] ?? Encoding.Unicode.GetBytes(v is DateTime dt ? dt.ToString("yyyy-MM-dd HH:mm:ss") : Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture) ?? "");
                if (!plp) { w.UInt16((ushort)bytes.Length); w.Bytes(bytes); break; }
                w.UInt64((ulong)bytes.Length);
                if (bytes.Length > 0) { w.UInt32((uint)bytes.Length); w.Bytes(bytes); }
                w.UInt32(0);
                break;
            }
        }
    }

    static decimal Pow10(int n)
    {
        decimal r = 1;
        for (int i = 0; i < n; i++) r *= 10;
        return r;
    }

    // ---------------------------------------------------------------- values the client sends
    static TypeInfo ReadTypeInfo(byte[] p, ref int pos)
    {
        byte t = p[pos++];
        switch (t)
        {
            case 0x1F or 0x30 or 0x32 or 0x34 or 0x38 or 0x7F or 0x3B or 0x3E or 0x3A or 0x3D or 0x3C or 0x7A or 0x28:
                return new TypeInfo(t, 0, 0, 0, null);
            case 0x26 or 0x68 or 0x6D or 0x6E or 0x6F or 0x24:
                return new TypeInfo(t, p[pos++], 0, 0, null);
            case 0x6A or 0x6C or 0x37 or 0x3F:
            {
                var info = new TypeInfo(t, p[pos], p[pos + 1], p[pos + 2], null);
                pos += 3;
                return info;
            }
            case 0x29 or 0x2A or 0x2B:
                return new TypeInfo(t, 0, 0, p[pos++], null);
            case 0xA5 or 0xAD:
            {
                int max = BinaryPrimitives.ReadUInt16LittleEndian(p.AsSpan(pos)); pos += 2;
                return new TypeInfo(t, max, 0, 0, null);
            }
            case 0xA7 or 0xAF or 0xE7 or 0xEF:
            {
                int max = BinaryPrimitives.ReadUInt16LittleEndian(p.AsSpan(pos)); pos += 2;
                var collation = p.AsSpan(pos, 5).ToArray(); pos += 5;
                return new TypeInfo(t, max, 0, 0, collation);
            }
            case 0x23 or 0x63 or 0x22:
            {
                int max = BinaryPrimitives.ReadInt32LittleEndian(p.AsSpan(pos)); pos += 4;
                byte[]? collation = null;
                if (t != 0x22) { collation = p.AsSpan(pos, 5).ToArray(); pos += 5; }
                return new TypeInfo(t, max, 0, 0, collation);
            }
            case 0xF3: // table-valued parameter: type name parts, column metadata, optional order tokens
            {
                for (int i = 0; i < 3; i++) pos += 1 + p[pos] * 2;
                ushort count = BinaryPrimitives.ReadUInt16LittleEndian(p.AsSpan(pos)); pos += 2;
                var columns = new List<TypeInfo>();
                var isDefault = new List<bool>();
                for (int i = 0; count != 0xFFFF && i < count; i++)
                {
                    pos += 4;
                    ushort flags = BinaryPrimitives.ReadUInt16LittleEndian(p.AsSpan(pos)); pos += 2;
                    columns.Add(ReadTypeInfo(p, ref pos));
                    isDefault.Add((flags & 0x0200) != 0);
                    pos += 1 + p[pos] * 2;
                }
                while (p[pos] != 0x00)
                {
                    byte token = p[pos++];
                    int n = BinaryPrimitives.ReadUInt16LittleEndian(p.AsSpan(pos)); pos += 2;
                    pos += n * (token == 0x10 ? 3 : 2);
                }
                pos++;
                return new TypeInfo(t, count, 0, 0, null, columns, isDefault);
            }
            default:
                throw new NotSupportedException($"parameter type 0x{t:X2}");
        }
    }

    static object? ReadValue(byte[] p, ref int pos, TypeInfo info)
    {
        int fixedLength = info.Type switch
        {
            0x1F => 0, 0x30 or 0x32 => 1, 0x34 => 2, 0x38 or 0x3B or 0x3A or 0x7A => 4, 0x7F or 0x3E or 0x3D or 0x3C => 8, _ => -1,
        };
        if (fixedLength >= 0)
        {
            var fixedValue = fixedLength == 0 ? null : Decode(info, p.AsSpan(pos, fixedLength));
            pos += fixedLength;
            return fixedValue;
        }
        if (info.Type == 0xF3)
        {
            var json = new MemoryStream();
            using (var writer = new Utf8JsonWriter(json, new JsonWriterOptions { Encoder = System.Text.Encodings.Web.JavaScriptEncoder.UnsafeRelaxedJsonEscaping }))
            {
                writer.WriteStartArray();
                while (p[pos++] == 0x01)
                {
                    writer.WriteStartArray();
                    for (int i = 0; i < info.TvpColumns!.Count; i++)
                        WriteJson(writer, info.TvpDefault![i] ? null : ReadValue(p, ref pos, info.TvpColumns[i]));
                    writer.WriteEndArray();
                }
                writer.WriteEndArray();
            }
            // A table-valued parameter whose column count came as 0xFFFF reaches the procedure as
            // NULL rather than as an empty JSON array.
            return info.MaxLength == 0xFFFF ? null : Encoding.UTF8.GetString(json.ToArray());
        }
        byte[]? data;
        if (info.Type is 0xA5 or 0xAD or 0xA7 or 0xAF or 0xE7 or 0xEF && info.MaxLength == 0xFFFF || info.Type == 0xF1)
        {
            ulong total = BinaryPrimitives.ReadUInt64LittleEndian(p.AsSpan(pos)); pos += 8;
            if (total == ulong.MaxValue) return null;
            var buffer = new MemoryStream();
            while (true)
            {
                int chunk = BinaryPrimitives.ReadInt32LittleEndian(p.AsSpan(pos)); pos += 4;
                if (chunk == 0) break;
                buffer.Write(p, pos, chunk); pos += chunk;
            }
            data = buffer.ToArray();
        }
        else if (info.Type is 0xA5 or 0xAD or 0xA7 or 0xAF or 0xE7 or 0xEF)
        {
            int length = BinaryPrimitives.ReadUInt16LittleEndian(p.AsSpan(pos)); pos += 2;
            if (length == 0xFFFF) return null;
            data = p.AsSpan(pos, length).ToArray(); pos += length;
        }
        else if (info.Type is 0x23 or 0x63 or 0x22)
        {
            int length = BinaryPrimitives.ReadInt32LittleEndian(p.AsSpan(pos)); pos += 4;
            if (length < 0) return null;
            data = p.AsSpan(pos, length).ToArray(); pos += length;
        }
        else
        {
            int length = p[pos++];
            if (length == 0) return null;
            data = p.AsSpan(pos, length).ToArray(); pos += length;
        }
        return Decode(info, data);
    }

    static object? Decode(TypeInfo info, ReadOnlySpan<byte> d)
    {
        switch (info.Type)
        {
            case 0x30: return d[0];
            case 0x32: return d[0] != 0;
            case 0x68: return d[0] != 0;
            case 0x34: return BinaryPrimitives.ReadInt16LittleEndian(d);
            case 0x38: return BinaryPrimitives.ReadInt32LittleEndian(d);
            case 0x7F: return BinaryPrimitives.ReadInt64LittleEndian(d);
            case 0x26:
                return d.Length switch
                {
                    1 => d[0], 2 => BinaryPrimitives.ReadInt16LittleEndian(d), 4 => BinaryPrimitives.ReadInt32LittleEndian(d),
                    _ => (object)BinaryPrimitives.ReadInt64LittleEndian(d),
                };
            case 0x3B: return BinaryPrimitives.ReadSingleLittleEndian(d);
            case 0x3E: return BinaryPrimitives.ReadDoubleLittleEndian(d);
            case 0x6D: return d.Length == 4 ? BinaryPrimitives.ReadSingleLittleEndian(d) : BinaryPrimitives.ReadDoubleLittleEndian(d);
            case 0x7A: return BinaryPrimitives.ReadInt32LittleEndian(d) / 10000m;
            case 0x3C: return Money8(d);
            case 0x6E: return d.Length == 4 ? BinaryPrimitives.ReadInt32LittleEndian(d) / 10000m : Money8(d);
            case 0x3D: return DateTime8(d);
            case 0x3A: return SmallDateTime(d);
            case 0x6F: return d.Length == 4 ? SmallDateTime(d) : DateTime8(d);
            case 0x28: return DateOf(d);
            case 0x29: return TimeSpan.FromTicks(TimeTicks(d, info.Scale));
            case 0x2A: return DateOf(d[^3..]).AddTicks(TimeTicks(d[..^3], info.Scale));
            case 0x2B:
                return DateOf(d[^5..^2]).AddTicks(TimeTicks(d[..^5], info.Scale))
                       .AddMinutes(BinaryPrimitives.ReadInt16LittleEndian(d[^2..]));
            case 0x24: return new Guid(d).ToString();
            case 0x6A or 0x6C or 0x37 or 0x3F:
            {
                var magnitude = new BigInteger(d[1..], isUnsigned: true);
                decimal value = info.Scale <= 28 && magnitude < (BigInteger.One << 96)
                    ? new decimal((int)(uint)(magnitude & uint.MaxValue), (int)(uint)((magnitude >> 32) & uint.MaxValue),
                                  (int)(uint)((magnitude >> 64) & uint.MaxValue), false, info.Scale)
                    : (decimal)((double)magnitude / Math.Pow(10, info.Scale));
                return d[0] == 1 ? value : -value;
            }
            case 0xE7 or 0xEF or 0x63 or 0xF1: return Encoding.Unicode.GetString(d);
            case 0xA7 or 0xAF or 0x23: return CodePage(info.Collation!).GetString(d);
            default: return d.ToArray(); // binary, varbinary, image
        }
    }

    static decimal Money8(ReadOnlySpan<byte> d) =>
        (((long)BinaryPrimitives.ReadInt32LittleEndian(d) << 32) | BinaryPrimitives.ReadUInt32LittleEndian(d[4..])) / 10000m;

    static DateTime DateTime8(ReadOnlySpan<byte> d) =>
        Epoch1900.AddDays(BinaryPrimitives.ReadInt32LittleEndian(d))
                 .AddTicks((long)Math.Round(BinaryPrimitives.ReadUInt32LittleEndian(d[4..]) * (TimeSpan.TicksPerSecond / 300.0)));

    static DateTime SmallDateTime(ReadOnlySpan<byte> d) =>
        Epoch1900.AddDays(BinaryPrimitives.ReadUInt16LittleEndian(d)).AddMinutes(BinaryPrimitives.ReadUInt16LittleEndian(d[2..]));

    static DateTime DateOf(ReadOnlySpan<byte> d) => DateTime.MinValue.AddDays(d[0] | d[1] << 8 | d[2] << 16);

    static long TimeTicks(ReadOnlySpan<byte> d, byte scale)
    {
        long units = 0;
        for (int i = d.Length - 1; i >= 0; i--) units = units << 8 | d[i];
        for (int i = scale; i < 7; i++) units *= 10;
        return units;
    }

    static Encoding CodePage(byte[] collation)
    {
        int lcid = collation[0] | collation[1] << 8 | (collation[2] & 0x0F) << 16;
        // Only five LCIDs map to their own code page; any other collation, and any with a nonzero
        // SortId, is decoded as code page 1252, where SQL Server uses the collation's own code
        // page.
        int codePage = collation[4] != 0 ? 1252 : (lcid & 0xFFFF) switch
        {
            0x0412 => 949, 0x0411 => 932, 0x0804 => 936, 0x0404 => 950, 0x0419 => 1251, _ => 1252,
        };
        return Encoding.GetEncoding(codePage);
    }

    static void WriteJson(Utf8JsonWriter w, object? v)
    {
        switch (v)
        {
            case null: w.WriteNullValue(); break;
            case bool b: w.WriteNumberValue(b ? 1 : 0); break;
            case byte or short or int or long: w.WriteNumberValue(Convert.ToInt64(v)); break;
            case decimal m: w.WriteNumberValue(m); break;
            case float or double: w.WriteNumberValue(Convert.ToDouble(v)); break;
            case DateTime d: w.WriteStringValue(d.ToString("yyyy-MM-dd HH:mm:ss.ffffff")); break;
            case TimeSpan t: w.WriteStringValue(t.ToString(@"hh\:mm\:ss\.ffffff")); break;
            case byte[] bytes: w.WriteStringValue(Convert.ToHexString(bytes)); break;
            default: w.WriteStringValue(Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture)); break;
        }
    }
}

/// <summary>Builds a token stream (little-endian unless said otherwise).</summary>
sealed class TdsWriter
{
    readonly MemoryStream s = new();
    public long Length => s.Length;
    public byte[] ToArray() => s.ToArray();
    public void Byte(byte b) => s.WriteByte(b);
    public void Bytes(ReadOnlySpan<byte> b) => s.Write(b);
    public void UInt16(ushort v) { Span<byte> b = stackalloc byte[2]; BinaryPrimitives.WriteUInt16LittleEndian(b, v); s.Write(b); }
    public void UInt16BE(ushort v) { Span<byte> b = stackalloc byte[2]; BinaryPrimitives.WriteUInt16BigEndian(b, v); s.Write(b); }
    public void Int32(int v) { Span<byte> b = stackalloc byte[4]; BinaryPrimitives.WriteInt32LittleEndian(b, v); s.Write(b); }
    public void UInt32(uint v) { Span<byte> b = stackalloc byte[4]; BinaryPrimitives.WriteUInt32LittleEndian(b, v); s.Write(b); }
    public void UInt32BE(uint v) { Span<byte> b = stackalloc byte[4]; BinaryPrimitives.WriteUInt32BigEndian(b, v); s.Write(b); }
    public void Int64(long v) { Span<byte> b = stackalloc byte[8]; BinaryPrimitives.WriteInt64LittleEndian(b, v); s.Write(b); }
    public void UInt64(ulong v) { Span<byte> b = stackalloc byte[8]; BinaryPrimitives.WriteUInt64LittleEndian(b, v); s.Write(b); }
    public void BVarChar(string v) { Byte((byte)v.Length); Bytes(Encoding.Unicode.GetBytes(v)); }
    public void UsVarChar(string v) { UInt16((ushort)v.Length); Bytes(Encoding.Unicode.GetBytes(v)); }

    public void Done(byte token, int status, ushort command, long rows)
    {
        Byte(token); UInt16((ushort)status); UInt16(command); Int64(rows);
    }

    public void EnvChange(byte type, string newValue, string oldValue)
    {
        var body = new TdsWriter();
        body.Byte(type); body.BVarChar(newValue); body.BVarChar(oldValue);
        Byte(0xE3); UInt16((ushort)body.Length); Bytes(body.ToArray());
    }

    public void EnvChangeBytes(byte type, byte[] newValue, byte[] oldValue)
    {
        Byte(0xE3); UInt16((ushort)(3 + newValue.Length + oldValue.Length));
        Byte(type); Byte((byte)newValue.Length); Bytes(newValue); Byte((byte)oldValue.Length); Bytes(oldValue);
    }

    public void Error(int number, string message, string procedure, byte severity = 16)
    {
        if (message.Length > 4000) message = message[..4000];
        var body = new TdsWriter();
        body.Int32(number); body.Byte(1); body.Byte(severity); body.UsVarChar(message);
        body.BVarChar("SqlServerStandIn"); body.BVarChar(procedure.Length > 128 ? procedure[..128] : procedure); body.Int32(1);
        Byte(0xAA); UInt16((ushort)body.Length); Bytes(body.ToArray());
    }
}
