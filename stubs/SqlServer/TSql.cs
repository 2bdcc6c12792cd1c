// Stand-in for SQL Server's T-SQL parser: rewrites the T-SQL forms PostgreSQL can't parse.
//   SELECT TOP (n) / top(n) / TOP n ...  ->  SELECT ... LIMIT n  (at the end of the same (sub)query)
//   [name]                               ->  "name", in lower case (as PostgreSQL stores unquoted
//                                            names) when it is a plain identifier, else as written
//   char(n) / nchar(n)                   ->  chr(n)    (not after AS: there it is a type)
//   SELECT alias = expr, ...             ->  SELECT expr AS alias, ...
// String literals, quoted names and comments are left as they are.
using System.Collections.Generic;
using System.Text;
using System.Text.RegularExpressions;

namespace SqlServerStandIn
{
    public static class TSql
    {
        static readonly Regex Token = new Regex(
            @"\s+|--[^\n]*|/\*.*?\*/|'(?:[^']|'')*'?|""(?:[^""]|"""")*""?|\[(?:[^\]]|\]\])*\]?|[\p{L}_@#$][\p{L}\p{N}_@#$]*|\d+(?:\.\d+)?|.",
            RegexOptions.Singleline | RegexOptions.Compiled);
        static readonly Regex Plain = new Regex(@"^[A-Za-z_][A-Za-z0-9_]*$");
        static readonly HashSet<string> EndOfList = new HashSet<string> { "from", "into", "where", "group", "order", "union", "except", "intersect", "having" };

        public static string Rewrite(string sql)
        {
            if (string.IsNullOrEmpty(sql)) return sql;
            var t = new List<string>();
            foreach (Match m in Token.Matches(sql)) t.Add(m.Value);
            var sb = new StringBuilder(sql.Length + 16);
            var limit = new Dictionary<int, string>();   // pending LIMIT per paren depth
            var alias = new Dictionary<int, string>();   // pending "AS alias" per paren depth
            var inList = new HashSet<int>();             // depths inside a SELECT list
            var itemStart = new HashSet<int>();          // depths where a select-list item starts
            int depth = 0;
            string prev = "";                            // previous significant token, lower case

            void EndItem(int d) { if (alias.TryGetValue(d, out var a)) { sb.Append(" AS ").Append(a).Append(' '); alias.Remove(d); } }
            void EndQuery(int d) { EndItem(d); inList.Remove(d); itemStart.Remove(d); if (limit.TryGetValue(d, out var n)) { sb.Append(" LIMIT ").Append(n); limit.Remove(d); } }
            int Next(int j) { while (j < t.Count && (char.IsWhiteSpace(t[j][0]) || t[j].StartsWith("--") || t[j].StartsWith("/*"))) j++; return j; }

            for (int i = 0; i < t.Count; i++)
            {
                string tok = t[i], low = tok.ToLowerInvariant();
                if (char.IsWhiteSpace(tok[0]) || low.StartsWith("--") || low.StartsWith("/*")) { sb.Append(tok); continue; }
                bool start = itemStart.Remove(depth);

                if (tok == "(") { depth++; sb.Append(tok); }
                else if (tok == ")") { EndQuery(depth); if (depth > 0) depth--; sb.Append(tok); }
                else if (tok == ";") { EndQuery(depth); sb.Append(tok); }
                else if (tok == "," ) { if (inList.Contains(depth)) { EndItem(depth); itemStart.Add(depth); } sb.Append(tok); }
                else if (low == "top" && (prev == "select" || prev == "distinct" || prev == "all"))
                {
                    int j = Next(i + 1), k = j;
                    if (j < t.Count && t[j] == "(")
                    {
                        int d = 0;
                        for (; k < t.Count; k++) { if (t[k] == "(") d++; else if (t[k] == ")" && --d == 0) break; }
                        limit[depth] = Rewrite(string.Concat(t.GetRange(j, k - j + 1)));
                    }
                    else if (j < t.Count) limit[depth] = t[j];
                    i = k; itemStart.Add(depth);
                    continue;                         // prev stays "select": an alias may follow
                }
                else if (tok[0] == '[')
                {
                    string name = tok.Substring(1, tok.Length - (tok.EndsWith("]") ? 2 : 1)).Replace("]]", "]");
                    sb.Append('"').Append((Plain.IsMatch(name) ? name.ToLowerInvariant() : name).Replace("\"", "\"\"")).Append('"');
                }
                else if ((low == "char" || low == "nchar") && prev != "as" && Next(i + 1) < t.Count && t[Next(i + 1)] == "(") sb.Append("chr");
                else if (start && Plain.IsMatch(tok) && Next(i + 1) < t.Count && t[Next(i + 1)] == "="
                         && !(Next(Next(i + 1) + 1) < t.Count && "=<>!".Contains(t[Next(Next(i + 1) + 1)])))
                {
                    alias[depth] = tok; i = Next(i + 1);  // T-SQL "alias = expr": the alias moves after expr
                }
                else
                {
                    if (low == "select") { inList.Add(depth); itemStart.Add(depth); }
                    else if (low == "distinct" || low == "all") { if (start) itemStart.Add(depth); }
                    else if (EndOfList.Contains(low)) { EndItem(depth); inList.Remove(depth); }
                    sb.Append(tok);
                }
                prev = low;
            }
            while (depth >= 0) EndQuery(depth--);
            return sb.ToString();
        }
    }
}
