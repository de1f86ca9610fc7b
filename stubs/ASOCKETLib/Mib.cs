// Replacement for the ASOCKETLib COM library (not the original): the MIB tree, with the MIB-2 names built in and
// what MIB files (SMIv1/SMIv2 modules) add to it.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;

namespace ASOCKETLib
{
    /// <summary>One node of the MIB tree.</summary>
    class MibNode
    {
        public string Name;
        public int[] Oid;
        public string Syntax = "", Description = "";
        public int Access, Status;
    }

    class Mib
    {
        // The names every tree knows: "name parent number", the standard nodes down to the MIB-2 system group.
        const string BuiltIn = "iso - 1;org iso 3;dod org 6;internet dod 1;directory internet 1;mgmt internet 2;" +
            "mib-2 mgmt 1;system mib-2 1;sysDescr system 1;sysObjectID system 2;sysUpTime system 3;sysContact system 4;" +
            "sysName system 5;sysLocation system 6;sysServices system 7;sysORLastChange system 8;sysORTable system 9;" +
            "sysOREntry sysORTable 1;sysORIndex sysOREntry 1;sysORID sysOREntry 2;sysORDescr sysOREntry 3;" +
            "sysORUpTime sysOREntry 4;interfaces mib-2 2;ifNumber interfaces 1;ifTable interfaces 2;at mib-2 3;ip mib-2 4;" +
            "icmp mib-2 5;tcp mib-2 6;udp mib-2 7;transmission mib-2 10;snmp mib-2 11;host mib-2 25;" +
            "experimental internet 3;private internet 4;enterprises private 1;security internet 5;snmpV2 internet 6;" +
            "snmpDomains snmpV2 1;snmpProxys snmpV2 2;snmpModules snmpV2 3";

        static readonly string[] Macros = { "OBJECT-TYPE", "OBJECT-IDENTITY", "MODULE-IDENTITY", "NOTIFICATION-TYPE",
            "OBJECT-GROUP", "NOTIFICATION-GROUP", "MODULE-COMPLIANCE", "AGENT-CAPABILITIES" };
        static readonly string[] Clauses = { "UNITS", "MAX-ACCESS", "ACCESS", "STATUS", "DESCRIPTION", "REFERENCE",
            "INDEX", "AUGMENTS", "DEFVAL", "::=" };
        static readonly string[] AccessNames = { "", "not-accessible", "accessible-for-notify", "read-only", "write-only", "read-write", "read-create" };
        static readonly string[] StatusNames = { "", "current", "deprecated", "obsolete", "mandatory" };

        readonly Dictionary<string, MibNode> byName = new Dictionary<string, MibNode>();
        readonly SortedDictionary<string, MibNode> byOid = new SortedDictionary<string, MibNode>(StringComparer.Ordinal);

        public Mib()
        {
            foreach (var entry in BuiltIn.Split(';').Select(e => e.Split(' ')))
                Add(new MibNode { Name = entry[0], Oid = Child(entry[1] == "-" ? new int[0] : byName[entry[1]].Oid, int.Parse(entry[2])) });
        }

        static int[] Child(int[] parent, params int[] ids) => parent.Concat(ids).ToArray();

        // OIDs as keys that sort in tree order: each sub-identifier as 10 digits
        static string Key(int[] oid) => string.Concat(oid.Select(i => ((uint)i).ToString("D10")));

        void Add(MibNode node)
        {
            byName[node.Name] = node;
            byOid[Key(node.Oid)] = node;
        }

        public static string Format(int[] oid) => string.Join(".", oid);

        /// <summary>The OID of a numeric (".1.3.6.1", "1.3.6.1") or symbolic ("system.sysName.0", "MODULE::sysName.0") name.</summary>
        public int[] Resolve(string name)
        {
            var text = (name ?? "").Trim();
            int module = text.IndexOf("::", StringComparison.Ordinal);
            if (module >= 0) text = text.Substring(module + 2);
            var parts = text.TrimStart('.').Split('.');
            if (parts[0] == "") throw new ComError(Errors.InvalidParameter);
            var oid = new List<int>();
            foreach (var part in parts)
            {
                if (int.TryParse(part, out var id) && id >= 0) { oid.Add(id); continue; }
                if (!byName.TryGetValue(part, out var node) || oid.Count > 0 && !node.Oid.Take(oid.Count).SequenceEqual(oid))
                    throw new ComError(Errors.NotFound);
                oid = node.Oid.ToList();
            }
            return oid.ToArray();
        }

        /// <summary>The name of the nearest known node above the OID, with the rest as numbers ("sysName.0").</summary>
        public string Name(int[] oid)
        {
            for (int length = oid.Length; length > 0; length--)
                if (byOid.TryGetValue(Key(oid.Take(length).ToArray()), out var node))
                    return string.Join(".", new[] { node.Name }.Concat(oid.Skip(length).Select(i => i.ToString())));
            return Format(oid);
        }

        public MibNode Find(int[] oid) => byOid.TryGetValue(Key(oid), out var node) ? node : null;

        /// <summary>The first node after the OID in tree order, or null.</summary>
        public MibNode Next(int[] oid)
        {
            var key = Key(oid);
            return byOid.FirstOrDefault(e => string.CompareOrdinal(e.Key, key) > 0).Value;
        }

        /// <summary>Adds the definitions of a MIB file whose parents are known here or in the file.</summary>
        public void Load(string path)
        {
            if (string.IsNullOrEmpty(path) || !File.Exists(path)) throw new ComError(Errors.FileError);
            var tokens = Regex.Matches(File.ReadAllText(path), @"--.*?(?:--|$)|""[^""]*""|::=|\.\.|[A-Za-z0-9][\w-]*|\S", RegexOptions.Multiline)
                .Cast<Match>().Select(m => m.Value).Where(t => !t.StartsWith("--")).ToList();
            var pending = new List<(MibNode Node, List<string> Value)>();
            for (int i = 0; i + 3 < tokens.Count; i++)
            {
                if (tokens[i] == "MACRO") { while (i < tokens.Count && tokens[i] != "END") i++; continue; }
                if (!char.IsLower(tokens[i][0])) continue;
                var node = new MibNode { Name = tokens[i] };
                int at;
                if (tokens[i + 1] == "OBJECT" && tokens[i + 2] == "IDENTIFIER" && tokens[i + 3] == "::=") at = i + 4;
                else if (Macros.Contains(tokens[i + 1])) at = Clause(tokens, i + 2, node);
                else continue;
                if (at + 1 >= tokens.Count || tokens[at] != "{") continue;
                int end = tokens.IndexOf("}", at);
                if (end < 0) break;
                pending.Add((node, tokens.GetRange(at + 1, end - at - 1)));
                i = end;
            }
            int added = 0;
            for (bool progress = true; progress;)
            {
                progress = false;
                foreach (var (node, value) in pending.ToList())
                {
                    // { parent 1 2 } or { iso(1) org(3) 6 }: the first name, then numbers, bare or in brackets
                    var ids = value.Skip(1).Where(t => char.IsDigit(t[0])).Select(int.Parse).ToArray();
                    int[] parent = char.IsDigit(value[0][0]) ? new[] { int.Parse(value[0]) }
                        : byName.TryGetValue(value[0], out var known) ? known.Oid : null;
                    if (parent == null) continue;
                    node.Oid = Child(parent, value.Count > 1 && value[1] == "(" ? ids.Skip(1).ToArray() : ids);
                    Add(node);
                    pending.Remove((node, value));
                    added++;
                    progress = true;
                }
            }
            if (added == 0) throw new ComError(Errors.MibSyntax);
        }

        /// <summary>Reads the clauses of a macro's body into the node; returns the index after its "::=".</summary>
        static int Clause(List<string> tokens, int i, MibNode node)
        {
            while (i < tokens.Count && tokens[i] != "::=")
            {
                var word = tokens[i++];
                if (word == "SYNTAX")
                {
                    int start = i;
                    while (i < tokens.Count && !Clauses.Contains(tokens[i])) i++;
                    var syntax = string.Join(" ", tokens.GetRange(start, i - start));
                    node.Syntax = Regex.Replace(Regex.Replace(syntax, @"\s*\(\s*", "("), @"\s+([),])|(\.\.)\s+", "$1$2").Replace(" ..", "..");
                }
                else if ((word == "ACCESS" || word == "MAX-ACCESS") && i < tokens.Count) node.Access = Math.Max(0, Array.IndexOf(AccessNames, tokens[i++]));
                else if (word == "STATUS" && i < tokens.Count) node.Status = Math.Max(0, Array.IndexOf(StatusNames, tokens[i++]));
                else if (word == "DESCRIPTION" && i < tokens.Count && node.Description == "") node.Description = tokens[i++].Trim('"');
            }
            return i + 1;
        }
    }
}
