// Replacement for the ASOCKETLib COM library (not the original): the constants object. The callers read every
// constant through an instance, so they are instance properties; only their names are fixed, the values are ours.
namespace ASOCKETLib
{
    /// <summary>The constants that callers read through the interface type.</summary>
    public interface ISocketConstants
    {
        int asDNS_TYPE_A { get; }
        int asDNS_TYPE_NS { get; }
        int asDNS_TYPE_CNAME { get; }
        int asDNS_TYPE_SOA { get; }
        int asDNS_TYPE_PTR { get; }
        int asDNS_TYPE_MX { get; }
        int asDNS_TYPE_AAAA { get; }
        int asDNS_TYPE_ANY { get; }
    }

    public class SocketConstants : ISocketConstants
    {
        // Tcp.Protocol (0 is raw TCP) and Tcp.ConnectionState
        public int asSOCKET_PROTOCOL_TELNET => 1;
        public int asSOCKET_CONNSTATE_DISCONNECTED => 0;
        public int asSOCKET_CONNSTATE_CONNECTED => 1;

        // DNS record types: the numbers of the DNS protocol itself
        public int asDNS_TYPE_A => 1;
        public int asDNS_TYPE_NS => 2;
        public int asDNS_TYPE_CNAME => 5;
        public int asDNS_TYPE_SOA => 6;
        public int asDNS_TYPE_PTR => 12;
        public int asDNS_TYPE_MX => 15;
        public int asDNS_TYPE_AAAA => 28;
        public int asDNS_TYPE_ANY => 255;

        // SNMP versions: the version numbers that the messages carry
        public int asSNMP_VERSION_V1 => 0;
        public int asSNMP_VERSION_V2C => 1;

        // SNMP value types: the BER tags where a type has one of its own
        public int asSNMP_TYPE_UNDEFINED => 0;
        public int asSNMP_TYPE_INTEGER32 => 0x02;
        public int asSNMP_TYPE_BITS => 0x03;
        public int asSNMP_TYPE_OCTETSTRING => 0x04;
        public int asSNMP_TYPE_NULL => 0x05;
        public int asSNMP_TYPE_OBJECTIDENTIFIER => 0x06;
        public int asSNMP_TYPE_SEQUENCE => 0x30;
        public int asSNMP_TYPE_IPADDRESS => 0x40;
        public int asSNMP_TYPE_COUNTER32 => 0x41;
        public int asSNMP_TYPE_GAUGE32 => 0x42;
        public int asSNMP_TYPE_TIMETICKS => 0x43;
        public int asSNMP_TYPE_OPAQUE => 0x44;
        public int asSNMP_TYPE_COUNTER64 => 0x46;
        public int asSNMP_TYPE_UNSIGNED32 => 0x47;

        // MIB object access and status, as a MIB file writes them
        public int asMIB_ACCESS_NOACCESS => 1;
        public int asMIB_ACCESS_NOTIFY => 2;
        public int asMIB_ACCESS_READONLY => 3;
        public int asMIB_ACCESS_WRITEONLY => 4;
        public int asMIB_ACCESS_READWRITE => 5;
        public int asMIB_ACCESS_READCREATE => 6;
        public int asMIB_STATUS_CURRENT => 1;
        public int asMIB_STATUS_DEPRECATED => 2;
        public int asMIB_STATUS_OBSOLETE => 3;
        public int asMIB_STATUS_MANDATORY => 4;
    }

    public class SocketConstantsClass : SocketConstants { }
}
