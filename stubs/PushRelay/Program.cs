// PushRelay: a stand-in for the push server of the note alerts (CisoCfg CisoMSIP/CisoMSPort). It is a TCP
// relay on 127.0.0.1 that passes each message to the connected clients it names; it holds no messages.
//
//   PushRelay <port> <push key>      the push key is the CisoCfg CisoPSKey the programs read
//
// Protocol, as LandeTra FUNC_INIT.fnSendPushPC writes and ObmeVex frmMainMDI.fnSocketDoRead reads:
// - client to relay: one message per line (LF): Base64 of AES-128-CBC/PKCS7 (key = IV = the first 16 UTF-8
//   bytes of the push key, zero-padded: Quariza DF.fnGetEncryptAES) over "key=value&key=value..." with
//   URL-escaped values; keys div, snd (the sender's auth code), rcv (the receiver's auth code), ...
// - div=ping registers the connection under snd; div=dis removes it; any message with a rcv is sent on,
//   unchanged and without the line feed (the reader takes one read as one message), to every connection
//   registered under that rcv. Undecodable lines are logged and dropped.
using System.Collections.Concurrent;
using System.Net;
using System.Net.Sockets;
using System.Security.Cryptography;
using System.Text;

if (args.Length < 2) { Console.Error.WriteLine("usage: PushRelay <port> <push key>"); return 2; }
var port = int.Parse(args[0]);
var key = new byte[16];
var keyBytes = Encoding.UTF8.GetBytes(args[1]);
Array.Copy(keyBytes, key, Math.Min(16, keyBytes.Length));

var clients = new ConcurrentDictionary<NetworkStream, string>();
var listener = new TcpListener(IPAddress.Loopback, port);
listener.Start();
Console.WriteLine($"PushRelay on 127.0.0.1:{port}");

while (true)
{
    var tcp = await listener.AcceptTcpClientAsync();
    _ = Task.Run(() => Serve(tcp));
}

async Task Serve(TcpClient tcp)
{
    var stream = tcp.GetStream();
    var pending = new StringBuilder();
    var buffer = new byte[4096];
    try
    {
        int read;
        while ((read = await stream.ReadAsync(buffer)) > 0)
        {
            pending.Append(Encoding.UTF8.GetString(buffer, 0, read));
            int end;
            while ((end = pending.ToString().IndexOf('\n')) >= 0)
            {
                var line = pending.ToString(0, end).Trim();
                pending.Remove(0, end + 1);
                if (line.Length > 0) await Handle(stream, line);
            }
        }
    }
    catch (Exception ex) { Console.WriteLine($"connection closed: {ex.Message}"); }
    clients.TryRemove(stream, out _);
    tcp.Dispose();
}

async Task Handle(NetworkStream from, string line)
{
    Dictionary<string, string> fields;
    try { fields = Parse(Decrypt(line)); }
    catch (Exception ex) { Console.WriteLine($"dropped an undecodable message: {ex.Message}"); return; }

    var div = fields.GetValueOrDefault("div", "").ToLowerInvariant();
    if (div == "ping") clients[from] = fields.GetValueOrDefault("snd", "");
    else if (div == "dis") clients.TryRemove(from, out _);

    var rcv = fields.GetValueOrDefault("rcv", "");
    if (rcv.Length == 0) return;
    var data = Encoding.UTF8.GetBytes(line);
    var sent = 0;
    foreach (var (stream, authCode) in clients)
    {
        if (authCode != rcv) continue;
        try { await stream.WriteAsync(data); sent++; }
        catch { clients.TryRemove(stream, out _); }
    }
    Console.WriteLine($"{div} from {fields.GetValueOrDefault("snd", "")} to {rcv}: {sent} connection(s)");
}

string Decrypt(string base64)
{
    using var aes = Aes.Create();
    aes.Key = key; aes.IV = key; aes.Mode = CipherMode.CBC; aes.Padding = PaddingMode.PKCS7;
    var cipher = Convert.FromBase64String(base64);
    return Encoding.UTF8.GetString(aes.CreateDecryptor().TransformFinalBlock(cipher, 0, cipher.Length));
}

static Dictionary<string, string> Parse(string text)
{
    var fields = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
    foreach (var pair in text.Split('&'))
    {
        var at = pair.IndexOf('=');
        if (at > 0) fields[pair[..at]] = Uri.UnescapeDataString(pair[(at + 1)..]);
    }
    return fields;
}
