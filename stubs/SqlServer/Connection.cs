// Stand-in for Microsoft SQL Server: speaks just enough TDS (MS-TDS, with the MC-SMP session
// layer for MARS) for this program's System.Data.SqlClient calls, and forwards each
// stored-procedure call to the MariaDB stored procedure of the same name.
// This file: one client socket. Splits it into TDS packets, or, once the client starts the
// MC-SMP layer (MARS), into SMP sessions; each session has its own worker that answers its
// TDS messages in order (PRELOGIN, LOGIN7, SQL batch, RPC, ATTENTION).
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.IO;
using System.Net.Sockets;
using System.Threading;
using System.Threading.Tasks;

sealed class Connection
{
    const byte SMP_SYN = 0x01, SMP_ACK = 0x02, SMP_FIN = 0x04, SMP_DATA = 0x08;
    public const uint RecvWindow = 4;

    readonly Socket sock;
    readonly NetworkStream ns;
    readonly object writeLock = new object();
    readonly Dictionary<ushort, Session> sessions = new Dictionary<ushort, Session>();
    public readonly Forwarder Fwd;
    public readonly int Id;
    public int PacketSize = 4096;
    public string Database;

    public Connection(Socket s, Forwarder fwd, int id)
    {
        sock = s; ns = new NetworkStream(s, true); Fwd = fwd; Id = id;
    }

    public void Run()
    {
        var plain = new Session(this, null);
        try
        {
            var h = new byte[16];
            while (ReadFull(h, 0, 1))
            {
                if (h[0] == 0x53)
                {
                    if (!ReadFull(h, 1, 15)) break;
                    byte flags = h[1];
                    ushort sid = BitConverter.ToUInt16(h, 2);
                    int len = BitConverter.ToInt32(h, 4);
                    uint wndw = BitConverter.ToUInt32(h, 12);
                    var data = new byte[Math.Max(0, len - 16)];
                    if (!ReadFull(data, 0, data.Length)) break;
                    OnSmp(flags, sid, wndw, data);
                }
                else
                {
                    if (!ReadFull(h, 1, 7)) break;
                    int len = (h[2] << 8) | h[3];
                    var pkt = new byte[Math.Max(8, len)];
                    Array.Copy(h, pkt, 8);
                    if (!ReadFull(pkt, 8, pkt.Length - 8)) break;
                    plain.Receive(pkt, 0, pkt.Length);
                }
            }
        }
        catch (Exception e) when (e is IOException || e is SocketException || e is ObjectDisposedException) { }
        catch (Exception e) { Console.Error.WriteLine($"[conn {Id}] {e}"); }
        finally
        {
            plain.Close();
            lock (sessions) { foreach (var s in sessions.Values) s.Close(); sessions.Clear(); }
            try { sock.Shutdown(SocketShutdown.Both); } catch { }
            ns.Dispose();
        }
    }

    void OnSmp(byte flags, ushort sid, uint wndw, byte[] data)
    {
        Session s;
        lock (sessions) sessions.TryGetValue(sid, out s);
        if ((flags & SMP_SYN) != 0)
        {
            if (s != null) s.Close();
            s = new Session(this, sid);
            s.SetPeerWindow(wndw);
            lock (sessions) sessions[sid] = s;
            return;
        }
        if (s == null) return;
        if ((flags & SMP_FIN) != 0)
        {
            // The client closed the session. Sending anything more on it (even a FIN) would
            // make the client drop the whole connection, so just forget it.
            lock (sessions) sessions.Remove(sid);
            s.Close();
            return;
        }
        s.SetPeerWindow(wndw);
        if ((flags & SMP_DATA) != 0)
        {
            uint ackWindow = s.CountReceived();
            WriteSmp(SMP_ACK, sid, s.SendSeq, ackWindow, null, 0);
            s.Receive(data, 0, data.Length);
        }
    }

    bool ReadFull(byte[] b, int off, int n)
    {
        while (n > 0)
        {
            int r = ns.Read(b, off, n);
            if (r <= 0) return false;
            off += r; n -= r;
        }
        return true;
    }

    public void WritePlain(byte[] pkt, int len)
    {
        lock (writeLock) ns.Write(pkt, 0, len);
    }

    public void WriteSmp(byte flags, ushort sid, uint seq, uint wndw, byte[] data, int len)
    {
        var h = new byte[16];
        h[0] = 0x53; h[1] = flags;
        BitConverter.GetBytes(sid).CopyTo(h, 2);
        BitConverter.GetBytes(16 + len).CopyTo(h, 4);
        BitConverter.GetBytes(seq).CopyTo(h, 8);
        BitConverter.GetBytes(wndw).CopyTo(h, 12);
        lock (writeLock)
        {
            if (len > 0)
            {
                var all = new byte[16 + len];
                h.CopyTo(all, 0);
                Array.Copy(data, 0, all, 16, len);
                ns.Write(all, 0, all.Length);
            }
            else ns.Write(h, 0, 16);
        }
    }
}

/// One TDS request/response stream: the plain socket before MARS, or one SMP session.
sealed class Session
{
    public readonly Connection Conn;
    public readonly ushort? Sid;
    readonly BlockingCollection<(byte type, byte status, byte[] body)> queue =
        new BlockingCollection<(byte, byte, byte[])>();
    readonly MemoryStream inbuf = new MemoryStream();
    MemoryStream msg;
    byte msgType, msgStatus;
    uint sendSeq, peerHighWater = 4, recvSeq;
    volatile bool closed;
    public volatile bool Attention;
    public byte PacketId;
    public readonly SessionDb Db;

    public Session(Connection c, ushort? sid)
    {
        Conn = c; Sid = sid; Db = new SessionDb(c.Fwd);
        Task.Factory.StartNew(Work, TaskCreationOptions.LongRunning);
    }

    public uint SendSeq { get { lock (this) return sendSeq; } }

    public uint CountReceived() { lock (this) { recvSeq++; return recvSeq + Connection.RecvWindow; } }

    public void SetPeerWindow(uint w)
    {
        lock (this) { peerHighWater = w; Monitor.PulseAll(this); }
    }

    /// Bytes of TDS packets as they arrive (whole or split); complete messages go to the worker.
    public void Receive(byte[] data, int off, int len)
    {
        inbuf.Write(data, off, len);
        var buf = inbuf.GetBuffer();
        int pos = 0, end = (int)inbuf.Length;
        while (end - pos >= 8)
        {
            int plen = (buf[pos + 2] << 8) | buf[pos + 3];
            if (plen < 8) plen = 8;
            if (end - pos < plen) break;
            byte type = buf[pos], status = buf[pos + 1];
            if (type == 6)
            {
                Attention = true;
                Db.Cancel();
                Enqueue(6, status, Array.Empty<byte>());
            }
            else
            {
                if (msg == null) { msg = new MemoryStream(); msgType = type; msgStatus = status; }
                msg.Write(buf, pos + 8, plen - 8);
                if ((status & 1) != 0)
                {
                    Enqueue(msgType, msgStatus, msg.ToArray());
                    msg = null;
                }
            }
            pos += plen;
        }
        var rest = end - pos;
        Array.Copy(buf, pos, buf, 0, rest);
        inbuf.SetLength(rest);
    }

    void Enqueue(byte type, byte status, byte[] body)
    {
        try { if (!closed) queue.Add((type, status, body)); }
        catch (InvalidOperationException) { } // closed meanwhile
    }

    public void Close()
    {
        closed = true;
        lock (this) Monitor.PulseAll(this);
        queue.CompleteAdding();
    }

    /// Sends one whole TDS packet (header included) to the client.
    public void SendPacket(byte[] pkt, int len)
    {
        if (closed) return;
        if (Sid == null) { Conn.WritePlain(pkt, len); return; }
        uint seq, wndw;
        lock (this)
        {
            // MC-SMP flow control: wait until the client's window admits the next sequence number.
            while (!closed && (int)(sendSeq + 1 - peerHighWater) > 0) Monitor.Wait(this, 1000);
            if (closed) return;
            seq = ++sendSeq;
            wndw = recvSeq + Connection.RecvWindow;
        }
        Conn.WriteSmp(0x08, Sid.Value, seq, wndw, pkt, len);
    }

    void Work()
    {
        try
        {
            foreach (var (type, status, body) in queue.GetConsumingEnumerable())
            {
                if (closed) break;
                try { Handle(type, status, body); }
                catch (Exception e) when (e is IOException || e is SocketException || e is ObjectDisposedException) { break; }
                catch (Exception e)
                {
                    Console.Error.WriteLine($"[conn {Conn.Id}] {e}");
                    var o = new TdsOut(this);
                    o.Error(50000, "stand-in error: " + e.Message);
                    o.Done(Tds.DONE, Tds.DONE_ERROR, 0);
                    o.End();
                }
            }
        }
        catch (Exception e) when (e is IOException || e is SocketException || e is ObjectDisposedException) { }
        finally { Db.Dispose(); }
    }

    void Handle(byte type, byte status, byte[] body)
    {
        switch (type)
        {
            case 0x12: Tds.AnswerPrelogin(this, body); break;
            case 0x10: Tds.AnswerLogin(this, body); break;
            case 6:
                {
                    Attention = false;
                    var o = new TdsOut(this);
                    o.Done(Tds.DONE, Tds.DONE_ATTN, 0);
                    o.End();
                    break;
                }
            case 1: Conn.Fwd.Batch(this, body); break;
            case 3: Conn.Fwd.Rpc(this, body); break;
            default:
                {
                    var o = new TdsOut(this);
                    // Message types other than prelogin, login, SQL batch, RPC and attention get
                    // only an empty DONE here. This covers transaction manager requests (type
                    // 0x0E) and bulk load (type 7). SQL Server would carry these out: for example,
                    // it begins or commits a transaction and reports the change in an ENVCHANGE
                    // token.
                    o.Done(Tds.DONE, 0, 0);
                    o.End();
                    break;
                }
        }
    }
}
