// Replacement for the ASOCKETLib COM library (not the original): SNMP v1/v2c manager, traps and MIB browser,
// our own BER code over UDP.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;

namespace ASOCKETLib
{
    /// <summary>One SNMP variable, or one MIB node as the browser returns it.</summary>
    public class SnmpObject
    {
        public string OID { get; set; } = "";
        public string OIDName { get; internal set; } = "";
        /// <summary>One of the asSNMP_TYPE_* constants.</summary>
        public int Type { get; set; }
        public string Value { get; set; } = "";
        public string Syntax { get; internal set; } = "";
        public int Access { get; internal set; }
        public int Status { get; internal set; }
        public string Description { get; internal set; } = "";

        public void Clear()
        {
            OID = OIDName = Value = Syntax = Description = "";
            Type = Access = Status = 0;
        }

        internal SnmpObject Copy() => (SnmpObject)MemberwiseClone();
    }

    public class SnmpObjectClass : SnmpObject { }

    /// <summary>Encoding of variables and messages, shared by the manager and the trap sender.</summary>
    public abstract class SnmpBase : ComBase
    {
        internal const int GetRequest = 0xA0, GetNextRequest = 0xA1, Response = 0xA2, TrapV1 = 0xA4, TrapV2 = 0xA7;
        internal Mib Mib = new Mib();
        internal UdpClient Udp;

        public int ProtocolVersion { get; set; } = new SocketConstants().asSNMP_VERSION_V1;

        public void Initialize() => Try(() =>
        {
            Udp?.Close();
            Udp = new UdpClient(0);
        });

        public void Shutdown() => Try(() =>
        {
            if (Udp == null) throw new ComError(Errors.NotConnected);
            Udp.Close();
            Udp = null;
        });

        /// <summary>Adds a MIB file's names to those that OIDs may be given and shown with.</summary>
        public void LoadMibFile(string path) => Try(() => Mib.Load(path));

        internal static IPEndPoint EndPoint(string host, int port)
        {
            if (string.IsNullOrWhiteSpace(host)) throw new ComError(Errors.InvalidParameter);
            var addresses = Dns.GetHostAddresses(host);
            var address = addresses.FirstOrDefault(a => a.AddressFamily == AddressFamily.InterNetwork) ?? addresses.First();
            return new IPEndPoint(address, port);
        }

        internal byte[] Message(string community, int pdu, params byte[][] fields) =>
            Ber.Tlv(0x30, Ber.Tlv(0x02, Ber.Integer(ProtocolVersion)), Ber.Tlv(0x04, Encoding.UTF8.GetBytes(community ?? "")), Ber.Tlv(pdu, fields));

        internal static byte[] VarBinds(IEnumerable<byte[]> binds) => Ber.Tlv(0x30, binds.ToArray());

        internal byte[] VarBind(int[] oid, byte[] value) => Ber.Tlv(0x30, Ber.Tlv(0x06, Ber.Oid(oid)), value);

        /// <summary>The BER form of an object's Value, as its Type says.</summary>
        internal byte[] Encode(SnmpObject o)
        {
            var c = new SocketConstants();
            var v = o.Value ?? "";
            int type = o.Type;
            if (type == c.asSNMP_TYPE_INTEGER32) return Ber.Tlv(0x02, Ber.Integer(long.Parse(v)));
            if (type == c.asSNMP_TYPE_OCTETSTRING || type == c.asSNMP_TYPE_BITS || type == c.asSNMP_TYPE_OPAQUE)
                return Ber.Tlv(type == c.asSNMP_TYPE_OPAQUE ? 0x44 : 0x04, Encoding.UTF8.GetBytes(v));
            if (type == c.asSNMP_TYPE_NULL || type == c.asSNMP_TYPE_UNDEFINED) return Ber.Tlv(0x05);
            if (type == c.asSNMP_TYPE_OBJECTIDENTIFIER) return Ber.Tlv(0x06, Ber.Oid(Mib.Resolve(v)));
            if (type == c.asSNMP_TYPE_IPADDRESS)
            {
                var address = IPAddress.Parse(v);
                if (address.AddressFamily != AddressFamily.InterNetwork) throw new ComError(Errors.InvalidParameter);
                return Ber.Tlv(0x40, address.GetAddressBytes());
            }
            if (type == c.asSNMP_TYPE_COUNTER32 || type == c.asSNMP_TYPE_GAUGE32 || type == c.asSNMP_TYPE_TIMETICKS || type == c.asSNMP_TYPE_UNSIGNED32)
                return Ber.Tlv(type == c.asSNMP_TYPE_UNSIGNED32 ? 0x42 : type, Ber.Unsigned(uint.Parse(v)));
            if (type == c.asSNMP_TYPE_COUNTER64) return Ber.Tlv(0x46, Ber.Unsigned(ulong.Parse(v)));
            throw new ComError(Errors.InvalidParameter);
        }

        /// <summary>The object for a received variable binding; its value as text.</summary>
        internal SnmpObject Decode(int[] oid, int tag, byte[] content)
        {
            string value;
            switch (tag)
            {
                case 0x02: value = Ber.DecodeInteger(content).ToString(); break;
                case 0x04:
                    value = content.All(b => b >= 0x20 && b < 0x7F || b == '\r' || b == '\n' || b == '\t')
                        ? Encoding.ASCII.GetString(content) : BitConverter.ToString(content).Replace('-', ' ');
                    break;
                case 0x06: value = Mib.Format(Ber.DecodeOid(content)); break;
                case 0x40: value = string.Join(".", content); break;
                case 0x41: case 0x42: case 0x43: case 0x46: value = Ber.DecodeUnsigned(content).ToString(); break;
                case 0x05: value = ""; break;
                default: value = BitConverter.ToString(content).Replace('-', ' '); break;
            }
            var node = Mib.Find(oid);
            return new SnmpObject
            {
                OID = Mib.Format(oid), OIDName = Mib.Name(oid), Type = tag, Value = value,
                Syntax = node?.Syntax ?? "", Access = node?.Access ?? 0, Status = node?.Status ?? 0, Description = node?.Description ?? "",
            };
        }
    }

    /// <summary>Asks an agent for variables: Open, then Get and GetNext, then Close.</summary>
    public class SnmpManager : SnmpBase
    {
        IPEndPoint agent;
        string community;
        int[] last;
        int requestId = new Random().Next(1, 1 << 30);

        public void Open(string host, string community, int port) => Try(() =>
        {
            if (Udp == null) throw new ComError(Errors.NotConnected);
            agent = EndPoint(host, port);
            this.community = community;
        });

        public void Close() => Try(() =>
        {
            if (agent == null) throw new ComError(Errors.NotConnected);
            agent = null;
        });

        /// <summary>The variable of the OID (numeric or by name).</summary>
        public SnmpObject Get(string oid) => Try(() => Request(GetRequest, last = Mib.Resolve(oid)));

        /// <summary>The variable after the last one asked for; at the end of the agent's view LastError is set.</summary>
        public SnmpObject GetNext() => Try(() => Request(GetNextRequest, last ?? throw new ComError(Errors.InvalidParameter)));

        SnmpObject Request(int pdu, int[] oid)
        {
            if (Udp == null || agent == null) throw new ComError(Errors.NotConnected);
            int id = ++requestId;
            var request = Message(community, pdu, Ber.Tlv(0x02, Ber.Integer(id)), Ber.Tlv(0x02, Ber.Integer(0)), Ber.Tlv(0x02, Ber.Integer(0)),
                VarBinds(new[] { VarBind(oid, Ber.Tlv(0x05)) }));
            Udp.Client.ReceiveTimeout = 2000;
            for (int attempt = 0; attempt < 3; attempt++)
            {
                Udp.Send(request, request.Length, agent);
                try
                {
                    while (true)
                    {
                        var from = new IPEndPoint(IPAddress.Any, 0);
                        var answer = Answer(Udp.Receive(ref from), id);
                        if (answer != null) return answer;
                    }
                }
                catch (SocketException e) when (e.SocketErrorCode == SocketError.TimedOut) { }
            }
            throw new ComError(Errors.Timeout);
        }

        /// <summary>The variable of a response to request id; null for a message that answers something else.</summary>
        SnmpObject Answer(byte[] data, int id)
        {
            int pos = 0;
            var message = Ber.Items(Ber.Read(data, ref pos).Content);
            if (message.Count < 3 || message[2].Tag != Response) return null;
            var pdu = Ber.Items(message[2].Content);
            if (pdu.Count < 4 || Ber.DecodeInteger(pdu[0].Content) != id) return null;
            long status = Ber.DecodeInteger(pdu[1].Content);
            if (status == 2) throw new ComError(Errors.NoMoreItems);          // noSuchName: v1's end of the walk
            if (status != 0) throw new ComError(Errors.Refused);
            var bind = Ber.Items(Ber.Items(pdu[3].Content).First().Content);
            var oid = Ber.DecodeOid(bind[0].Content);
            if (bind[1].Tag == 0x80 || bind[1].Tag == 0x81) throw new ComError(Errors.NotFound);   // noSuchObject, noSuchInstance
            if (bind[1].Tag == 0x82) throw new ComError(Errors.NoMoreItems);                      // endOfMibView
            last = oid;
            return Decode(oid, bind[1].Tag, bind[1].Content);
        }
    }

    public class SnmpManagerClass : SnmpManager { }

    /// <summary>A trap to send: where to, and the variables it carries.</summary>
    public class SnmpTrap
    {
        internal readonly List<SnmpObject> Objects = new List<SnmpObject>();

        public string Host { get; set; } = "";
        public string Community { get; set; } = "public";
        public int Port { get; set; } = 162;
        public int LastError { get; private set; }

        public void Clear()
        {
            Objects.Clear();
            Host = "";
            Community = "public";
            Port = 162;
            LastError = 0;
        }

        /// <summary>Adds a copy of the object as it is now.</summary>
        public void AddObject(ref object snmpObject)
        {
            LastError = snmpObject is SnmpObject o && !string.IsNullOrWhiteSpace(o.OID) ? 0 : Errors.InvalidParameter;
            if (LastError == 0) Objects.Add(((SnmpObject)snmpObject).Copy());
        }
    }

    public class SnmpTrapClass : SnmpTrap { }

    /// <summary>Sends traps, v1 or v2c as ProtocolVersion says.</summary>
    public class SnmpTrapManager : SnmpBase
    {
        // The trap's identity: enterprise-specific trap 1 of the enterprises node (in v2c form: enterprises.0.1)
        static readonly int[] Enterprise = { 1, 3, 6, 1, 4, 1 }, SysUpTime = { 1, 3, 6, 1, 2, 1, 1, 3, 0 },
            SnmpTrapOid = { 1, 3, 6, 1, 6, 3, 1, 1, 4, 1, 0 };

        public void Send(ref object trap)
        {
            var t = trap as SnmpTrap;
            Try(() => Send(t));
        }

        void Send(SnmpTrap t)
        {
            if (Udp == null) throw new ComError(Errors.NotConnected);
            if (t == null) throw new ComError(Errors.InvalidParameter);
            var to = EndPoint(t.Host, t.Port);
            var binds = t.Objects.Select(o => VarBind(Mib.Resolve(o.OID), Encode(o)));
            var uptime = Ber.Tlv(0x43, Ber.Unsigned((ulong)(Environment.TickCount & int.MaxValue) / 10));
            byte[] message;
            if (ProtocolVersion == new SocketConstants().asSNMP_VERSION_V1)
            {
                IPAddress agent;     // the address this machine sends from to the trap's host (connecting UDP sends nothing)
                using (var probe = new UdpClient(to.AddressFamily)) { probe.Connect(to); agent = ((IPEndPoint)probe.Client.LocalEndPoint).Address; }
                message = Message(t.Community, TrapV1, Ber.Tlv(0x06, Ber.Oid(Enterprise)), Ber.Tlv(0x40, agent.GetAddressBytes()),
                    Ber.Tlv(0x02, Ber.Integer(6)), Ber.Tlv(0x02, Ber.Integer(1)), uptime, VarBinds(binds));
            }
            else
                message = Message(t.Community, TrapV2, Ber.Tlv(0x02, Ber.Integer(new Random().Next(1, int.MaxValue))),
                    Ber.Tlv(0x02, Ber.Integer(0)), Ber.Tlv(0x02, Ber.Integer(0)),
                    VarBinds(new[] { VarBind(SysUpTime, uptime), VarBind(SnmpTrapOid, Ber.Tlv(0x06, Ber.Oid(Enterprise.Concat(new[] { 0, 1 }).ToArray()))) }.Concat(binds)));
            Udp.Send(message, message.Length, to);
        }
    }

    public class SnmpTrapManagerClass : SnmpTrapManager { }

    /// <summary>Walks the MIB tree: the built-in names and those of the loaded MIB files.</summary>
    public class SnmpMibBrowser : ComBase
    {
        readonly Mib mib = new Mib();
        int[] last;

        public void LoadMibFile(string path) => Try(() => mib.Load(path));

        /// <summary>The node of the name or OID.</summary>
        public SnmpObject Get(string oid) => Try(() => Node(mib.Find(mib.Resolve(oid)) ?? throw new ComError(Errors.NotFound)));

        /// <summary>The node after the last one returned; after the last node LastError is set.</summary>
        public SnmpObject GetNext() => Try(() =>
            Node(mib.Next(last ?? throw new ComError(Errors.InvalidParameter)) ?? throw new ComError(Errors.NoMoreItems)));

        SnmpObject Node(MibNode node)
        {
            last = node.Oid;
            return new SnmpObject
            {
                OID = Mib.Format(node.Oid), OIDName = node.Name, Syntax = node.Syntax, Access = node.Access,
                Status = node.Status, Description = node.Description,
            };
        }
    }

    public class SnmpMibBrowserClass : SnmpMibBrowser { }
}
