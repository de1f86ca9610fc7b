// Replacement for the ASOCKETLib COM library (not the original): DNS lookups, handed on to the DnsClient package.
using System.Collections.Generic;
using System.Linq;
using System.Net;
using DnsClient;
using DnsClient.Protocol;

namespace ASOCKETLib
{
    /// <summary>The members that callers reach through the interface type.</summary>
    public interface IDnsServer
    {
        string Build { get; }
        string Module { get; }
        string ExpirationDate { get; }
        int LastError { get; }
        string GetErrorDescription(int code);
        void Clear();
        string Server { get; set; }
        void Lookup(string name, int type);
        int IsAuthoritative { get; }
        object GetFirstRecord();
        object GetNextRecord();
    }

    public class DnsServer : ComBase, IDnsServer
    {
        List<DnsRecord> records = new List<DnsRecord>();
        int next;

        /// <summary>The name server asked, by name or address, on port 53.</summary>
        public string Server { get; set; } = "";
        /// <summary>-1 when the last answer came from a server that is an authority for the name, else 0.</summary>
        public int IsAuthoritative { get; private set; }

        public override void Clear()
        {
            Server = "";
            IsAuthoritative = 0;
            records.Clear();
            base.Clear();
        }

        /// <summary>Asks Server for the records of the given type (asDNS_TYPE_*); an address is looked up in reverse.</summary>
        public void Lookup(string name, int type) => Try(() =>
        {
            records.Clear();
            next = 0;
            IsAuthoritative = 0;
            if (string.IsNullOrWhiteSpace(name) || string.IsNullOrWhiteSpace(Server)) throw new ComError(Errors.InvalidParameter);
            if (!IPAddress.TryParse(Server, out var server)) server = Dns.GetHostAddresses(Server).First();
            var client = new LookupClient(new LookupClientOptions(new NameServer(server))
            {
                UseCache = false, Timeout = System.TimeSpan.FromSeconds(5), Retries = 1, ThrowDnsErrors = false,
            });
            var response = IPAddress.TryParse(name, out var address)
                ? client.Query(address.GetArpaName(), QueryType.PTR)
                : client.Query(name, (QueryType)type);
            if (response.Header.ResponseCode == DnsHeaderResponseCode.NotExistentDomain) throw new ComError(Errors.HostNotFound);
            if (response.HasError) throw new ComError(Errors.Refused);
            IsAuthoritative = response.Header.HasAuthorityAnswer ? -1 : 0;
            records = response.Answers.Select(r => new DnsRecord(r)).ToList();
        });

        public object GetFirstRecord()
        {
            next = 0;
            return GetNextRecord();
        }

        /// <summary>The next record of the last answer; LastError is set when there is none.</summary>
        public object GetNextRecord()
        {
            LastError = next < records.Count ? 0 : Errors.NoMoreItems;
            return LastError == 0 ? records[next++] : null;
        }
    }

    public class DnsServerClass : DnsServer { }

    /// <summary>One record of an answer: the fields that its type has, the others empty or 0.</summary>
    public class DnsRecord
    {
        public int Type { get; }
        public string Name { get; }
        public int Ttl { get; }
        /// <summary>The address of an A or AAAA record, the canonical name of a CNAME, the name a PTR points to.</summary>
        public string Address { get; } = "";
        public int Preference { get; }
        public string MailExchange { get; } = "";
        public string NameServer { get; } = "";
        public string MailBox { get; } = "";
        public long SerialNumber { get; }
        public long RefreshInterval { get; }
        public long RetryInterval { get; }
        public long ExpirationLimit { get; }
        public long MinimumTTL { get; }

        internal DnsRecord(DnsResourceRecord record)
        {
            Type = (int)record.RecordType;
            Name = record.DomainName.Value.TrimEnd('.');
            Ttl = record.TimeToLive;
            switch (record)
            {
                case AddressRecord a: Address = a.Address.ToString(); break;
                case CNameRecord c: Address = c.CanonicalName.Value.TrimEnd('.'); break;
                case PtrRecord p: Address = p.PtrDomainName.Value.TrimEnd('.'); break;
                case NsRecord n: NameServer = n.NSDName.Value.TrimEnd('.'); break;
                case MxRecord m: Preference = m.Preference; MailExchange = m.Exchange.Value.TrimEnd('.'); break;
                case SoaRecord s:
                    NameServer = s.MName.Value.TrimEnd('.');
                    MailBox = s.RName.Value.TrimEnd('.');
                    SerialNumber = s.Serial;
                    RefreshInterval = s.Refresh;
                    RetryInterval = s.Retry;
                    ExpirationLimit = s.Expire;
                    MinimumTTL = s.Minimum;
                    break;
            }
        }
    }
}
