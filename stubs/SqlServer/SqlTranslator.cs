// SQL Server stand-in: turns the T-SQL that the suite's own statements use into SQLite SQL:
// TOP n, ISNULL, CONVERT(type, x), + on strings, DatePart's quoted part names, @@IDENTITY and
// SCOPE_IDENTITY(). The T-SQL functions SQLite lacks (DatePart, Year, Len, Replicate, GetDate) are
// SQLite functions (SqlFunctions).
using System;
using System.Collections.Generic;
using System.Text;
using System.Text.RegularExpressions;

namespace Tordezo.Stubs.SqlServer
{
    /// <summary>
    /// Cuts a batch into statements with Split, then Translate tokenizes one statement, rewrites
    /// the token list in three passes (function and identity names, TOP, string +) and joins the
    /// token texts back together.
    /// </summary>
    public static class SqlTranslator
    {
        enum Kind { Space, Str, QuotedId, Word, Number, Param, Punct }

        class Token
        {
            public Kind Kind;
            public string Text;
            public Token(Kind kind, string text) { Kind = kind; Text = text; }
            public bool Is(string word) { return Kind == Kind.Word && string.Equals(Text, word, StringComparison.OrdinalIgnoreCase); }
        }

        static readonly Regex SetOption = new Regex(@"\G\s*SET\s+(\w+)\s+(ON|OFF)\b\s*;?", RegexOptions.IgnoreCase);

        /// <summary>
        /// Splits a batch into statements at ';' and at the SET option lines that SqlClient
        /// puts before and after a command.
        /// </summary>
        public static List<string> Split(string batch)
        {
            var result = new List<string>();
            var current = new StringBuilder();
            int i = 0;
            while (i < batch.Length)
            {
                Match m = SetOption.Match(batch, i);
                if (m.Success && (i == 0 || !char.IsLetterOrDigit(batch[i - 1])))
                {
                    Flush(result, current);
                    result.Add(m.Value.Trim().TrimEnd(';'));
                    i += m.Length;
                    continue;
                }
                char c = batch[i];
                if (c == '\'' || c == '"' || c == '[')
                {
                    int end = SkipQuoted(batch, i);
                    current.Append(batch, i, end - i);
                    i = end;
                }
                else if (c == ';')
                {
                    Flush(result, current);
                    i++;
                }
                else
                {
                    current.Append(c);
                    i++;
                }
            }
            Flush(result, current);
            return result;
        }

        static void Flush(List<string> result, StringBuilder current)
        {
            if (current.ToString().Trim().Length > 0)
                result.Add(current.ToString().Trim());
            current.Clear();
        }

        static int SkipQuoted(string s, int i)
        {
            char close = s[i] == '[' ? ']' : s[i];
            int j = i + 1;
            while (j < s.Length)
            {
                if (s[j] == close)
                {
                    if (close != ']' && j + 1 < s.Length && s[j + 1] == close) { j += 2; continue; }
                    return j + 1;
                }
                j++;
            }
            return s.Length;
        }

        static List<Token> Tokenize(string sql)
        {
            var tokens = new List<Token>();
            int i = 0;
            while (i < sql.Length)
            {
                char c = sql[i];
                int start = i;
                if (char.IsWhiteSpace(c))
                {
                    while (i < sql.Length && char.IsWhiteSpace(sql[i])) i++;
                    tokens.Add(new Token(Kind.Space, sql.Substring(start, i - start)));
                }
                else if (c == '-' && i + 1 < sql.Length && sql[i + 1] == '-')
                {
                    while (i < sql.Length && sql[i] != '\n') i++;
                    tokens.Add(new Token(Kind.Space, " "));
                }
                else if ((c == 'N' || c == 'n') && i + 1 < sql.Length && sql[i + 1] == '\'')
                {
                    i = SkipQuoted(sql, i + 1);
                    tokens.Add(new Token(Kind.Str, sql.Substring(start + 1, i - start - 1)));
                }
                else if (c == '\'')
                {
                    i = SkipQuoted(sql, i);
                    tokens.Add(new Token(Kind.Str, sql.Substring(start, i - start)));
                }
                else if (c == '"' || c == '[')
                {
                    i = SkipQuoted(sql, i);
                    tokens.Add(new Token(Kind.QuotedId, sql.Substring(start, i - start)));
                }
                else if (char.IsLetter(c) || c == '_' || c == '#')
                {
                    while (i < sql.Length && (char.IsLetterOrDigit(sql[i]) || sql[i] == '_' || sql[i] == '#' || sql[i] == '$')) i++;
                    tokens.Add(new Token(Kind.Word, sql.Substring(start, i - start)));
                }
                else if (char.IsDigit(c))
                {
                    while (i < sql.Length && (char.IsLetterOrDigit(sql[i]) || sql[i] == '.')) i++;
                    tokens.Add(new Token(Kind.Number, sql.Substring(start, i - start)));
                }
                else if (c == '@')
                {
                    i++;
                    while (i < sql.Length && (char.IsLetterOrDigit(sql[i]) || sql[i] == '_' || sql[i] == '@')) i++;
                    tokens.Add(new Token(Kind.Param, sql.Substring(start, i - start)));
                }
                else
                {
                    i++;
                    if (i < sql.Length && ((c == '<' && (sql[i] == '>' || sql[i] == '=')) || (c == '>' && sql[i] == '=') || (c == '!' && sql[i] == '=')))
                        i++;
                    tokens.Add(new Token(Kind.Punct, sql.Substring(start, i - start)));
                }
            }
            return tokens;
        }

        // Index of the next token that is not space, or tokens.Count.
        static int Next(List<Token> t, int i)
        {
            i++;
            while (i < t.Count && t[i].Kind == Kind.Space) i++;
            return i;
        }

        static int Prev(List<Token> t, int i)
        {
            i--;
            while (i >= 0 && t[i].Kind == Kind.Space) i--;
            return i;
        }

        // From an opening '(' at i, the index of its closing ')'.
        static int Close(List<Token> t, int i)
        {
            int depth = 0;
            for (int j = i; j < t.Count; j++)
            {
                if (t[j].Text == "(" && t[j].Kind == Kind.Punct) depth++;
                else if (t[j].Text == ")" && t[j].Kind == Kind.Punct && --depth == 0) return j;
            }
            return t.Count - 1;
        }

        static int Open(List<Token> t, int i)
        {
            int depth = 0;
            for (int j = i; j >= 0; j--)
            {
                if (t[j].Text == ")" && t[j].Kind == Kind.Punct) depth++;
                else if (t[j].Text == "(" && t[j].Kind == Kind.Punct && --depth == 0) return j;
            }
            return 0;
        }

        public static string Translate(string sql)
        {
            List<Token> t = Tokenize(sql);

            // Both @@IDENTITY and SCOPE_IDENTITY become SQLite's last_insert_rowid(), so the
            // distinction SQL Server makes between the two is not kept.
            for (int i = 0; i < t.Count; i++)
            {
                // @@IDENTITY, SCOPE_IDENTITY() -> last_insert_rowid()
                if (t[i].Kind == Kind.Param && string.Equals(t[i].Text, "@@IDENTITY", StringComparison.OrdinalIgnoreCase))
                    t[i] = new Token(Kind.Word, "last_insert_rowid()");
                else if (t[i].Is("SCOPE_IDENTITY"))
                    t[i].Text = "last_insert_rowid";
                // INFORMATION_SCHEMA.TABLES -> the tables of SQLite's catalog
                else if (t[i].Is("INFORMATION_SCHEMA") && i + 2 < t.Count && t[i + 1].Text == "." && t[i + 2].Is("TABLES"))
                {
                    // Only TABLE_NAME and TABLE_TYPE columns exist here, and views are left out,
                    // unlike SQL Server's view, which also has TABLE_CATALOG and TABLE_SCHEMA and
                    // lists views.
                    t[i].Text = "(SELECT name AS TABLE_NAME, 'BASE TABLE' AS TABLE_TYPE FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%')";
                    t.RemoveRange(i + 1, 2);
                }
                // ISNULL(a, b) -> IFNULL(a, b)
                else if (t[i].Is("ISNULL") && Next(t, i) < t.Count && t[Next(t, i)].Text == "(")
                    t[i].Text = "IFNULL";
                // CONVERT(type, expr) -> CAST(expr AS type)
                else if (t[i].Is("CONVERT") && Next(t, i) < t.Count && t[Next(t, i)].Text == "(")
                {
                    // T-SQL's optional third style argument is not handled: everything after the
                    // first top-level comma, a style included, becomes the expression.
                    int open = Next(t, i), close = Close(t, open), comma = -1, depth = 0;
                    for (int j = open + 1; j < close && comma < 0; j++)
                    {
                        if (t[j].Text == "(") depth++;
                        else if (t[j].Text == ")") depth--;
                        else if (t[j].Text == "," && depth == 0) comma = j;
                    }
                    if (comma > 0)
                    {
                        var type = t.GetRange(open + 1, comma - open - 1);
                        var expr = t.GetRange(comma + 1, close - comma - 1);
                        var rewritten = new List<Token>();
                        rewritten.AddRange(expr);
                        rewritten.Add(new Token(Kind.Space, " "));
                        rewritten.Add(new Token(Kind.Word, "AS"));
                        rewritten.Add(new Token(Kind.Space, " "));
                        rewritten.AddRange(type);
                        t[i].Text = "CAST";
                        t.RemoveRange(open + 1, close - open - 1);
                        t.InsertRange(open + 1, rewritten);
                    }
                }
                // DatePart("yyyy", x): the part name is a quoted name in T-SQL, a string here.
                else if (t[i].Is("DATEPART") && Next(t, i) < t.Count && t[Next(t, i)].Text == "(")
                {
                    int part = Next(t, Next(t, i));
                    if (part < t.Count && t[part].Kind == Kind.QuotedId)
                        t[part] = new Token(Kind.Str, "'" + t[part].Text.Substring(1, t[part].Text.Length - 2) + "'");
                    else if (part < t.Count && t[part].Kind == Kind.Word)
                        t[part] = new Token(Kind.Str, "'" + t[part].Text + "'");
                }
            }

            // SELECT [DISTINCT] TOP n ... -> SELECT [DISTINCT] ... LIMIT n, at the end of that SELECT.
            for (int i = 0; i < t.Count; i++)
            {
                if (!t[i].Is("TOP")) continue;
                int before = Prev(t, i);
                if (before < 0 || !(t[before].Is("SELECT") || t[before].Is("DISTINCT"))) continue;
                // Only TOP followed by a number literal is rewritten; TOP (n) and TOP @p stay in
                // the SQL as they are, and SQLite has no TOP.
                int n = Next(t, i);
                if (n >= t.Count || t[n].Kind != Kind.Number) continue;
                string count = t[n].Text;
                t.RemoveRange(i, n - i + 1);
                int end = i, depth = 0;
                for (; end < t.Count; end++)
                {
                    if (t[end].Text == "(") depth++;
                    else if (t[end].Text == ")" && depth-- == 0) break;
                }
                t.Insert(end, new Token(Kind.Word, " LIMIT " + count));
            }

            // + joining strings -> ||
            for (int i = 0; i < t.Count; i++)
            {
                // + becomes || only when a neighbouring operand is a string literal,
                // REPLICATE(...) or a CAST to a character type; two string columns joined with +
                // stay an arithmetic + in SQLite, where SQL Server would concatenate them.
                if (t[i].Kind != Kind.Punct || t[i].Text != "+") continue;
                if (IsStringBefore(t, Prev(t, i)) || IsStringAfter(t, Next(t, i)))
                    t[i].Text = "||";
            }

            var sb = new StringBuilder();
            foreach (Token token in t) sb.Append(token.Text);
            return sb.ToString();
        }

        static bool IsStringBefore(List<Token> t, int i)
        {
            if (i < 0) return false;
            if (t[i].Kind == Kind.Str) return true;
            if (t[i].Text != ")") return false;
            int open = Open(t, i), name = Prev(t, open);
            return name >= 0 && IsStringCall(t, name, open, i);
        }

        static bool IsStringAfter(List<Token> t, int i)
        {
            if (i >= t.Count) return false;
            if (t[i].Kind == Kind.Str) return true;
            int open = Next(t, i);
            return t[i].Kind == Kind.Word && open < t.Count && t[open].Text == "(" && IsStringCall(t, i, open, Close(t, open));
        }

        // REPLICATE(...) and CAST(... AS [N]VARCHAR/CHAR(...)) give strings.
        static bool IsStringCall(List<Token> t, int name, int open, int close)
        {
            if (t[name].Is("REPLICATE")) return true;
            if (!t[name].Is("CAST")) return false;
            int depth = 0;
            for (int j = open + 1; j < close; j++)
            {
                if (t[j].Text == "(") depth++;
                else if (t[j].Text == ")") depth--;
                else if (depth == 0 && t[j].Is("AS"))
                {
                    int type = Next(t, j);
                    return type < close && Regex.IsMatch(t[type].Text, "^N?(VAR)?CHAR$|^N?TEXT$", RegexOptions.IgnoreCase);
                }
            }
            return false;
        }
    }
}
