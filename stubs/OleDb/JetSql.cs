// Stand-in for Jet OLE DB (System.Data.OleDb): the Jet SQL that the program writes, turned into SQLite's
// dialect. SQLite already reads most of it ([bracketed names], parenthesised joins, comma joins, UNION ALL,
// LIKE '%x%', count(distinct ...), True/False); only what it lacks is rewritten here:
//   ?  and  @name     parameter markers, bound by position as OLE DB does (one position per distinct name)
//   @@IDENTITY        last_insert_rowid()
//   SELECT TOP n ...  SELECT ... LIMIT n
//   Mid$( / Mid(      substr(
// Text inside '...', "..." and [...] is never touched.
using System;
using System.Collections.Generic;
using System.Text;

internal static class JetSql
{
    /// <summary>Name of the SQLite parameter that takes OLE DB position <paramref name="position"/> (1-based).</summary>
    internal static string ParameterName(int position)
    {
        return "@p" + position.ToString(System.Globalization.CultureInfo.InvariantCulture);
    }

    internal static string Translate(string sql, out int parameterCount)
    {
        parameterCount = 0;
        if (string.IsNullOrEmpty(sql)) return sql;

        var named = new Dictionary<string, int>(StringComparer.OrdinalIgnoreCase);
        // A TOP found at a parenthesis depth waits there for the end of its SELECT.
        var pendingLimit = new Dictionary<int, string>();
        var sb = new StringBuilder(sql.Length + 16);
        string previousWord = "";
        int depth = 0;
        int i = 0;

        while (i < sql.Length)
        {
            char c = sql[i];

            if (c == '\'' || c == '"')
            {
                int end = EndOfQuoted(sql, i, c);
                sb.Append(sql, i, end - i);
                i = end;
                previousWord = "";
                continue;
            }
            if (c == '[')
            {
                int close = sql.IndexOf(']', i + 1);
                int end = close < 0 ? sql.Length : close + 1;
                sb.Append(sql, i, end - i);
                i = end;
                previousWord = "";
                continue;
            }
            if (c == '?')
            {
                parameterCount++;
                sb.Append(ParameterName(parameterCount));
                i++;
                previousWord = "";
                continue;
            }
            if (c == '@')
            {
                if (i + 1 < sql.Length && sql[i + 1] == '@')
                {
                    int wordEnd = EndOfWord(sql, i + 2);
                    string word = sql.Substring(i + 2, wordEnd - i - 2);
                    if (word.Equals("IDENTITY", StringComparison.OrdinalIgnoreCase))
                    {
                        sb.Append("last_insert_rowid()");
                        i = wordEnd;
                        previousWord = "";
                        continue;
                    }
                }
                else if (i + 1 < sql.Length && IsWordStart(sql[i + 1]))
                {
                    int wordEnd = EndOfWord(sql, i + 1);
                    string name = sql.Substring(i + 1, wordEnd - i - 1);
                    int position;
                    if (!named.TryGetValue(name, out position))
                    {
                        parameterCount++;
                        position = parameterCount;
                        named.Add(name, position);
                    }
                    sb.Append(ParameterName(position));
                    i = wordEnd;
                    previousWord = "";
                    continue;
                }
            }
            if (c == '(')
            {
                depth++;
                sb.Append(c);
                i++;
                previousWord = "";
                continue;
            }
            if (c == ')')
            {
                string limit;
                if (pendingLimit.TryGetValue(depth, out limit))
                {
                    TrimEnd(sb);
                    sb.Append(" LIMIT ").Append(limit);
                    pendingLimit.Remove(depth);
                }
                if (depth > 0) depth--;
                sb.Append(c);
                i++;
                previousWord = "";
                continue;
            }
            if (IsWordStart(c))
            {
                int wordEnd = EndOfWord(sql, i);
                string word = sql.Substring(i, wordEnd - i);

                if (word.Equals("TOP", StringComparison.OrdinalIgnoreCase) &&
                    (previousWord.Equals("SELECT", StringComparison.OrdinalIgnoreCase) ||
                     previousWord.Equals("DISTINCT", StringComparison.OrdinalIgnoreCase)))
                {
                    int numberStart = SkipSpaces(sql, wordEnd);
                    int numberEnd = numberStart;
                    while (numberEnd < sql.Length && char.IsDigit(sql[numberEnd])) numberEnd++;
                    if (numberEnd > numberStart)
                    {
                        pendingLimit[depth] = sql.Substring(numberStart, numberEnd - numberStart);
                        i = SkipSpaces(sql, numberEnd);
                        continue;
                    }
                }

                if ((word.Equals("MID$", StringComparison.OrdinalIgnoreCase) || word.Equals("MID", StringComparison.OrdinalIgnoreCase)) &&
                    SkipSpaces(sql, wordEnd) < sql.Length && sql[SkipSpaces(sql, wordEnd)] == '(')
                {
                    sb.Append("substr");
                }
                else
                {
                    sb.Append(word);
                }
                previousWord = word;
                i = wordEnd;
                continue;
            }
            if (char.IsDigit(c))
            {
                // A number (with any letters glued to it) is copied whole, so 1e5 is not read as a word.
                int end = i;
                while (end < sql.Length && (char.IsLetterOrDigit(sql[end]) || sql[end] == '.')) end++;
                sb.Append(sql, i, end - i);
                i = end;
                previousWord = "";
                continue;
            }

            if (!char.IsWhiteSpace(c)) previousWord = "";
            sb.Append(c);
            i++;
        }

        string topLimit;
        if (pendingLimit.TryGetValue(0, out topLimit))
        {
            // The LIMIT of the outer SELECT goes before a closing semicolon.
            TrimEnd(sb);
            bool semicolon = sb.Length > 0 && sb[sb.Length - 1] == ';';
            if (semicolon)
            {
                sb.Length--;
                TrimEnd(sb);
            }
            sb.Append(" LIMIT ").Append(topLimit);
            if (semicolon) sb.Append(';');
        }
        return sb.ToString();
    }

    private static int EndOfQuoted(string sql, int start, char quote)
    {
        int i = start + 1;
        while (i < sql.Length)
        {
            if (sql[i] == quote)
            {
                // A doubled quote stands for one quote inside the text.
                if (i + 1 < sql.Length && sql[i + 1] == quote)
                {
                    i += 2;
                    continue;
                }
                return i + 1;
            }
            i++;
        }
        return sql.Length;
    }

    private static bool IsWordStart(char c)
    {
        return char.IsLetter(c) || c == '_';
    }

    private static int EndOfWord(string sql, int start)
    {
        int i = start;
        while (i < sql.Length && (char.IsLetterOrDigit(sql[i]) || sql[i] == '_' || sql[i] == '$')) i++;
        return i;
    }

    private static int SkipSpaces(string sql, int start)
    {
        int i = start;
        while (i < sql.Length && char.IsWhiteSpace(sql[i])) i++;
        return i;
    }

    private static void TrimEnd(StringBuilder sb)
    {
        while (sb.Length > 0 && char.IsWhiteSpace(sb[sb.Length - 1])) sb.Length--;
    }
}
