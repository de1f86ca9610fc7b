// Replacement for the ASOCKETLib COM library (not the original): the BER encoding (X.690) of SNMP messages.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;

namespace ASOCKETLib
{
    /// <summary>Encodes and decodes the BER types that SNMP v1/v2c messages use.</summary>
    public static class Ber
    {
        public static byte[] Tlv(int tag, params byte[][] parts)
        {
            var content = parts.SelectMany(p => p).ToArray();
            var result = new MemoryStream();
            result.WriteByte((byte)tag);
            if (content.Length < 128) result.WriteByte((byte)content.Length);
            else
            {
                var length = Unsigned((ulong)content.Length).SkipWhile(b => b == 0).ToArray();
                result.WriteByte((byte)(0x80 | length.Length));
                result.Write(length, 0, length.Length);
            }
            result.Write(content, 0, content.Length);
            return result.ToArray();
        }

        /// <summary>The shortest two's complement form of a signed number.</summary>
        public static byte[] Integer(long value)
        {
            var bytes = Enumerable.Reverse(BitConverter.GetBytes(value)).ToList();
            while (bytes.Count > 1 && (bytes[0] == 0 && bytes[1] < 0x80 || bytes[0] == 0xFF && bytes[1] >= 0x80)) bytes.RemoveAt(0);
            return bytes.ToArray();
        }

        /// <summary>An unsigned number (Counter32, Gauge32, TimeTicks, Counter64): a leading 0 keeps it positive.</summary>
        public static byte[] Unsigned(ulong value)
        {
            var bytes = Enumerable.Reverse(BitConverter.GetBytes(value)).SkipWhile(b => b == 0).ToList();
            if (bytes.Count == 0 || bytes[0] >= 0x80) bytes.Insert(0, 0);
            return bytes.ToArray();
        }

        public static byte[] Oid(int[] oid)
        {
            if (oid.Length < 2) throw new ComError(Errors.InvalidParameter);
            var result = new List<byte>();
            foreach (var id in new[] { (uint)(oid[0] * 40 + oid[1]) }.Concat(oid.Skip(2).Select(i => (uint)i)))
            {
                var group = new Stack<byte>();
                var rest = id;
                do { group.Push((byte)(rest & 0x7F | (group.Count > 0 ? 0x80 : 0))); rest >>= 7; } while (rest != 0);
                result.AddRange(group);
            }
            return result.ToArray();
        }

        public static long DecodeInteger(byte[] content) =>
            content.Aggregate(content.Length > 0 && content[0] >= 0x80 ? -1L : 0L, (value, b) => value << 8 | b);

        public static ulong DecodeUnsigned(byte[] content) => content.Aggregate(0UL, (value, b) => value << 8 | b);

        public static int[] DecodeOid(byte[] content)
        {
            var ids = new List<int>();
            long id = 0;
            foreach (var b in content)
            {
                id = id << 7 | (uint)(b & 0x7F);
                if (b >= 0x80) continue;
                if (ids.Count == 0) { ids.Add((int)Math.Min(id / 40, 2)); ids.Add((int)(id - ids[0] * 40)); }
                else ids.Add((int)id);
                id = 0;
            }
            return ids.ToArray();
        }

        /// <summary>Reads the element at pos (tag, content) and moves pos past it.</summary>
        public static (int Tag, byte[] Content) Read(byte[] data, ref int pos)
        {
            if (pos + 2 > data.Length) throw new ComError(Errors.ProtocolError);
            int tag = data[pos++], length = data[pos++];
            if (length >= 0x80)
            {
                int count = length & 0x7F;
                if (count > 4 || pos + count > data.Length) throw new ComError(Errors.ProtocolError);
                length = (int)DecodeUnsigned(data.Skip(pos).Take(count).ToArray());
                pos += count;
            }
            if (length < 0 || pos + length > data.Length) throw new ComError(Errors.ProtocolError);
            var content = new byte[length];
            Array.Copy(data, pos, content, 0, length);
            pos += length;
            return (tag, content);
        }

        /// <summary>All the elements inside a constructed element's content.</summary>
        public static List<(int Tag, byte[] Content)> Items(byte[] content)
        {
            var items = new List<(int, byte[])>();
            for (int pos = 0; pos < content.Length;) items.Add(Read(content, ref pos));
            return items;
        }
    }
}
