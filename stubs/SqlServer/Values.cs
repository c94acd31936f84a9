// Part of the SQL Server stand-in (see Program.cs): value conversions. Datetimes are stored in SQLite
// as 'yyyy-MM-dd HH:mm:ss.fff' text, so that they sort and compare; text dates are read day first
// (dd/MM/yyyy [HH:mm[:ss]]), as under SET DATEFORMAT dmy.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace SqlServerStandIn
{
    /// <summary>
    /// Converts values as they cross between SQL Server types, .NET values and what SQLite stores.
    /// Going in, ToStorage and ToParameter turn literals and bound parameters into the stored form,
    /// with dates as canonical text, booleans as 0/1 and whole numbers as long. Coming out, Infer
    /// guesses a result column's type from its values. FromStorage then turns each stored value
    /// into the .NET value for that type, raising SqlError where SQL Server would reject the
    /// conversion. Cast handles CAST and CONVERT, including date styles and the default varchar
    /// length.
    /// </summary>
    static class Values
    {
        const string Canonical = "yyyy-MM-dd HH:mm:ss.fff";
        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
        static readonly Regex DmyDate = new Regex(@"^\s*\d{1,2}[/.-]\d{1,2}[/.-]\d{4}(\s+\d{1,2}[:.]\d{1,2}([:.]\d{1,2}(\.\d{1,3})?)?)?\s*$");
        static readonly Regex CanonicalDate = new Regex(@"^\d{4}-\d{2}-\d{2} \d{2}:\d{2}:\d{2}\.\d{3}$");
        static readonly string[] Formats =
        {
            Canonical, "yyyy-MM-dd HH:mm:ss", "yyyy-M-d H:m:s.FFFFFFF", "yyyy-M-d H:m:s", "yyyy-M-d H:m", "yyyy-M-d",
            "yyyy-M-dTH:m:s.FFFFFFF", "yyyy-M-dTH:m:s", "yyyyMMdd", "yyyyMMdd H:m:s", "yyyyMMdd H:m",
            "d/M/yyyy", "d/M/yyyy H:m", "d/M/yyyy H:m:s", "d/M/yyyy H:m:s.FFF", "d/M/yy", "d/M/yy H:m", "d/M/yy H:m:s",
            "d-M-yyyy", "d-M-yyyy H:m", "d-M-yyyy H:m:s", "d.M.yyyy", "d.M.yyyy H:m", "d.M.yyyy H:m:s",
            "d/M/yyyy H.m", "d/M/yyyy H.m.s", "d.M.yyyy H.m.s", "H:m", "H:m:s", "H:m:s.FFF",
        };

        public static bool LooksLikeDate(string s) => DmyDate.IsMatch(s) && ParseDate(s).HasValue;

        public static DateTime? ParseDate(string s)
        {
            s = Regex.Replace(s.Trim(), @"\s+", " ");
            if (DateTime.TryParseExact(s, Formats, Inv, DateTimeStyles.None, out var d))
            {
                if (Regex.IsMatch(s, @"^\d{1,2}:\d")) d = new DateTime(1900, 1, 1) + d.TimeOfDay;
                return d;
            }
            return null;
        }

        public static string ToCanonical(DateTime d) => d.ToString(Canonical, Inv);

        public static string Text(object v) => v is double d ? d.ToString("R", Inv) : v is byte[] b ? Encoding.UTF8.GetString(b) : Convert.ToString(v, Inv);

        public static DateTime? AsDate(object v)
        {
            switch (v)
            {
                case null: return null;
                case string s: return s.Trim().Length == 0 ? new DateTime(1900, 1, 1) : ParseDate(s);
                case long l: return new DateTime(1900, 1, 1).AddDays(l);
                case double d: return new DateTime(1900, 1, 1).AddDays(d);
            }
            return null;
        }

        /// <summary>A string literal as SQL Server would store it in a column of the given type; when the
        /// column is surely of that type (strict), a text that doesn't convert is an error, as there.</summary>
        public static object ToStorage(string s, ColType type, bool strict)
        {
            string x = s.Trim();
            switch (type)
            {
                case ColType.DateTime:
                    {
                        var d = AsDate(s);
                        if (d.HasValue) return ToCanonical(d.Value);
                        if (strict) throw new SqlError(241, "Conversion failed when converting date and/or time from character string.");
                        return s;
                    }
                case ColType.Bit:
                    if (x.Length == 0 || x.Equals("false", StringComparison.OrdinalIgnoreCase)) return 0L;
                    if (x.Equals("true", StringComparison.OrdinalIgnoreCase)) return 1L;
                    break;
                case ColType.Int: case ColType.BigInt:
                    if (x.Length == 0) return 0L;
                    break;
                case ColType.Decimal: case ColType.Float:
                    break;
                default:
                    return s;
            }
            if (decimal.TryParse(x, NumberStyles.Float, Inv, out var m))
                return m == Math.Truncate(m) && Math.Abs(m) < long.MaxValue ? (object)(long)m : (double)m;
            if (strict) throw new SqlError(type == ColType.Decimal || type == ColType.Float ? 8114 : 245,
                type == ColType.Decimal || type == ColType.Float ? "Error converting data type varchar to numeric."
                : "Conversion failed when converting the varchar value '" + s + "' to data type " + (type == ColType.Bit ? "bit" : "int") + ".");
            return s;
        }

        /// <summary>A parameter value as SQLite binds it.</summary>
        public static object ToParameter(object v, ColType? target)
        {
            switch (v)
            {
                case null: return null;
                case DateTime d: return ToCanonical(d);
                case bool b: return b ? 1L : 0L;
                case decimal m: return (double)m;
                case float f: return (double)f;
                case int i: return (long)i;
                case short sh: return (long)sh;
                case byte by: return (long)by;
                case Guid g: return g.ToString().ToUpperInvariant();
                case string s: return target.HasValue ? ToStorage(s, target.Value, false) : s;
            }
            return v;
        }

        /// <summary>The type of a result column that SQLite can't declare, from its values.</summary>
        public static (ColType, int) Infer(IEnumerable<object> values)
        {
            bool any = false, ints = true, nums = true, dates = true, blobs = false;
            foreach (var v in values)
            {
                if (v == null) continue;
                any = true;
                if (!(v is long)) ints = false;
                if (!(v is long) && !(v is double)) nums = false;
                if (!(v is string s && CanonicalDate.IsMatch(s))) dates = false;
                if (v is byte[]) blobs = true;
            }
            if (!any || ints) return (ColType.Int, 0);
            if (nums) return (ColType.Float, 0);
            if (dates) return (ColType.DateTime, 0);
            if (blobs) return (ColType.VarBinary, 0);
            return (ColType.NVarChar, 0);
        }

        /// <summary>A stored value as the .NET value that the TDS writer sends for the column type.</summary>
        public static object FromStorage(object v, ColType type, int scale)
        {
            if (v == null) return null;
            try
            {
                switch (type)
                {
                    case ColType.Int: case ColType.BigInt: case ColType.Bit:
                        {
                            if (v is long) return type == ColType.Bit ? ((long)v != 0 ? 1L : 0L) : v;
                            if (v is double d) return (long)d;
                            string s = Text(v).Trim();
                            if (s.Equals("true", StringComparison.OrdinalIgnoreCase)) return 1L;
                            if (s.Equals("false", StringComparison.OrdinalIgnoreCase)) return 0L;
                            return (long)decimal.Parse(s, NumberStyles.Float, Inv);
                        }
                    case ColType.Decimal:
                        return v is long l ? l : v is double dd ? (decimal)dd : decimal.Parse(Text(v), NumberStyles.Float, Inv);
                    case ColType.Float:
                        return v is long l2 ? l2 : v is double ? v : double.Parse(Text(v), NumberStyles.Float, Inv);
                    case ColType.DateTime:
                        return AsDate(v);
                    case ColType.NVarChar:
                        return Text(v);
                    case ColType.VarBinary:
                        return v is byte[] ? v : Encoding.UTF8.GetBytes(Text(v));
                }
            }
            catch (Exception e) when (e is FormatException || e is OverflowException)
            {
                throw new SqlError(245, "Conversion failed when converting the value '" + Text(v) + "' to data type " + type.ToString().ToLowerInvariant() + ".");
            }
            return v;
        }

        /// <summary>CAST(v AS type) and CONVERT(type, v[, style]).</summary>
        public static object Cast(object v, string type, object style)
        {
            if (v == null) return null;
            var ct = Schema.TypeOf(type);
            if (!ct.HasValue) throw new SqlError(243, "Type " + type + " is not a defined system type.");
            switch (ct.Value.Item1)
            {
                case ColType.Int: case ColType.BigInt: case ColType.Bit:
                    {
                        if (v is string s && s.Trim().Length == 0) return 0L;
                        var n = FromStorage(v, ColType.Float, 0);
                        // Casting to an integer goes through float and truncates, so CAST('1.5' AS
                        // int) gives 1 here, where SQL Server rejects a varchar with a decimal
                        // point and raises error 245.
                        long l = (long)Convert.ToDouble(n, Inv);
                        return ct.Value.Item1 == ColType.Bit ? (l != 0 ? 1L : 0L) : l;
                    }
                case ColType.Decimal:
                    return (double)Math.Round(Convert.ToDecimal(FromStorage(v, ColType.Decimal, 0), Inv), ct.Value.Item2, MidpointRounding.AwayFromZero);
                case ColType.Float:
                    return Convert.ToDouble(FromStorage(v, ColType.Float, 0), Inv);
                case ColType.DateTime:
                    {
                        var d = AsDate(v);
                        if (!d.HasValue) throw new SqlError(241, "Conversion failed when converting date and/or time from character string.");
                        return ToCanonical(d.Value);
                    }
                case ColType.VarBinary:
                    return v is byte[] ? v : Encoding.UTF8.GetBytes(Text(v));
            }
            string r = Text(v);
            if (v is string ds && CanonicalDate.IsMatch(ds))
            {
                var d = ParseDate(ds).Value;
                switch (style == null ? 0 : Convert.ToInt32(style, Inv))
                {
                    case 103: r = d.ToString("dd/MM/yyyy", Inv); break;
                    case 3: r = d.ToString("dd/MM/yy", Inv); break;
                    case 104: r = d.ToString("dd.MM.yyyy", Inv); break;
                    case 105: r = d.ToString("dd-MM-yyyy", Inv); break;
                    case 101: r = d.ToString("MM/dd/yyyy", Inv); break;
                    case 108: r = d.ToString("HH:mm:ss", Inv); break;
                    case 112: r = d.ToString("yyyyMMdd", Inv); break;
                    case 23: r = d.ToString("yyyy-MM-dd", Inv); break;
                    case 120: r = d.ToString("yyyy-MM-dd HH:mm:ss", Inv); break;
                    case 121: r = ds; break;
                    // Any style not listed here, such as 102 or 110, also gets this style-0 text,
                    // where SQL Server uses that style's own layout. Even for style 0, SQL Server
                    // pads the day and hour to two places with a space ("Jan  1 2024  9:05AM"),
                    // which this format does not do.
                    default: r = d.ToString("MMM d yyyy h:mmtt", Inv); break;
                }
            }
            var m = Regex.Match(type, @"\(\s*(\d+)\s*\)");
            int max = m.Success ? int.Parse(m.Groups[1].Value) : Regex.IsMatch(type, "MAX", RegexOptions.IgnoreCase) ? int.MaxValue : 30;
            return r.Length > max ? r.Substring(0, max) : r;
        }
    }
}
