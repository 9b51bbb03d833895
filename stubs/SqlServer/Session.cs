// Stand-in for Microsoft SQL Server: one client connection (or one script load). Runs T-SQL batches,
// procedures and RPC calls statement by statement; each relational statement runs on PostgreSQL.
using System.Collections.Concurrent;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.SqlServer.TransactSql.ScriptDom;
using Npgsql;
using NpgsqlTypes;

namespace SqlServerStandIn;

/// <summary>A T-SQL error (number and severity as SQL Server gives them).</summary>
public sealed class SqlError : Exception
{
    public int Number; public byte Class;
    /// <summary>Ends the statement only (the batch goes on), like RAISERROR.</summary>
    public bool StatementLevel;
    public SqlError(int number, string msg, byte cls = 16) : base(msg) { Number = number; Class = cls; }
}

sealed class ReturnSignal : Exception { public int Value; public ReturnSignal(int v) { Value = v; } }
sealed class BreakSignal : Exception { }
sealed class ContinueSignal : Exception { }

public sealed class Variable
{
    public string Name, PgType; public TdsKind Kind; public byte Precision, Scale; public object Value;
    public bool IsTable; public string TableName;
}

/// <summary>Variables of one batch or procedure call.</summary>
public sealed class Frame
{
    static int nextId;
    public readonly int Id = Interlocked.Increment(ref nextId);
    public readonly Dictionary<string, Variable> Vars = new(StringComparer.OrdinalIgnoreCase);
    public string ErrorMessage; public int? ErrorNumber;
    public readonly List<string> TableVars = new();

    public Variable Get(string name) =>
        Vars.TryGetValue(name, out var v) ? v : throw new SqlError(137, $"Must declare the scalar variable \"{name}\".", 15);

    public Variable Declare(string name, string pgType, TdsKind? kind = null)
    {
        var v = new Variable { Name = name, PgType = pgType, Kind = kind ?? Types.KindOfPg(pgType) };
        var m = Regex.Match(pgType, @"numeric\((\d+),(\d+)\)");
        if (m.Success) { v.Precision = byte.Parse(m.Groups[1].Value); v.Scale = byte.Parse(m.Groups[2].Value); }
        else if (v.Kind == TdsKind.Decimal) { v.Precision = 38; v.Scale = 10; }
        Vars[name] = v;
        return v;
    }
}

public sealed class StoredProc { public string Db, Name, Text; public ProcedureStatementBody Body; }

sealed class Cursor { public string Name; public SelectStatement Select; public List<object[]> Rows; public int Pos = -1; }

sealed class ResultSet { public List<TdsColumn> Cols = new(); public List<object[]> Rows = new(); }

public sealed partial class Session
{
    public static NpgsqlDataSource Source;
    public static readonly ConcurrentDictionary<string, StoredProc> Procs = new();
    /// <summary>Column names as written in CREATE TABLE (lower case -> as written), for SELECT * results.</summary>
    public static readonly ConcurrentDictionary<string, string> ColumnNames = new();
    /// <summary>Columns of each table as written in CREATE TABLE / ALTER TABLE ADD, in order (for the names of SELECT *).</summary>
    public static readonly ConcurrentDictionary<string, List<string>> TableColumns = new();

    public string TableKey(SchemaObjectName n) =>
        n.BaseIdentifier.Value.StartsWith("#") ? n.BaseIdentifier.Value.ToLowerInvariant() : (n.DatabaseIdentifier?.Value ?? Db).ToLowerInvariant() + "." + n.BaseIdentifier.Value.ToLowerInvariant();

    /// <summary>Names of the columns declared bit, so that ISNULL(bitcolumn, 0) is answered as bit.</summary>
    public static readonly ConcurrentDictionary<string, bool> BitColumnNames = new();
    static volatile HashSet<(uint, short)> bitCols, tinyCols;

    public NpgsqlConnection Pg;
    public TdsStream Tds;
    public string Db = "master", LoginDb = "master";
    public int TranCount, RowCount, LastError, FetchStatus = -1;
    NpgsqlTransaction tx;
    long tranId;
    bool noCount;
    int procDepth;
    readonly Dictionary<string, Cursor> cursors = new(StringComparer.OrdinalIgnoreCase);

    public Session(TdsStream tds) { Tds = tds; }

    public void Open()
    {
        Pg = Source.OpenConnection();
        using var c = new NpgsqlCommand("SET DateStyle TO 'ISO, DMY'; SET search_path TO \"master\", public", Pg);
        c.ExecuteNonQuery();
    }

    // ================= database context =================
    public void Use(string db, bool announce = true)
    {
        string schema = db.ToLowerInvariant();
        using (var c = new NpgsqlCommand("SELECT count(*) FROM pg_namespace WHERE nspname = $1", Pg, tx))
        {
            c.Parameters.Add(new NpgsqlParameter { Value = schema });
            if (Convert.ToInt64(c.ExecuteScalar()) == 0)
                throw new SqlError(911, $"Database '{db}' does not exist. Make sure that the name is entered correctly.");
        }
        using (var c = new NpgsqlCommand("SET search_path TO " + Translator.Q(schema) + ", public", Pg, tx)) c.ExecuteNonQuery();
        string old = Db; Db = db;
        if (announce && Tds != null)
        {
            Tds.EnvChange(1, db, old);
            Tds.Message(false, 5701, 2, 0, $"Changed database context to '{db}'.");
        }
    }

    // ================= entry points =================
    static TSqlFragment Parse(string sql)
    {
        var parser = new TSql160Parser(true);
        var frag = parser.Parse(new StringReader(sql), out IList<ParseError> errors);
        if (errors.Count > 0)
        {
            var e = errors[0];
            // Every parse error is reported as number 102 with the parser's own message and line.
            // SQL Server also uses other numbers, such as 156 for "Incorrect syntax near the
            // keyword", and quotes the token near the error.
            throw new SqlError(102, $"Incorrect syntax near line {e.Line}: {e.Message}", 15);
        }
        return frag;
    }

    /// <summary>A SQL batch from the client.</summary>
    /// <summary>The request being run, for the error lines of the log.</summary>
    public string CurrentSql;

    public void Batch(string sql)
    {
        CurrentSql = sql;
        var f = new Frame();
        try
        {
            var script = (TSqlScript)Parse(sql);
            foreach (var b in script.Batches)
                foreach (var s in b.Statements) Exec(s, f);
        }
        catch (ReturnSignal) { }
        catch (Exception ex) { Error(ex); }
        finally { EndFrame(f); }
        Tds?.Done(0xFD, 0, 0, 0);
    }

    /// <summary>Loads a script file at start (batches separated by GO).</summary>
    public void LoadScript(string path)
    {
        string text = File.ReadAllText(path);
        var parts = Regex.Split(text, @"^\s*GO\s*;?\s*$", RegexOptions.Multiline | RegexOptions.IgnoreCase);
        int line = 1;
        foreach (var part in parts)
        {
            if (part.Trim().Length > 0)
            {
                var f = new Frame();
                try
                {
                    var script = (TSqlScript)Parse(part);
                    foreach (var b in script.Batches) foreach (var s in b.Statements) Exec(s, f);
                }
                catch (ReturnSignal) { }
                catch (Exception ex)
                {
                    Console.Error.WriteLine($"{Path.GetFileName(path)}: batch near line {line}: {ex.Message}");
                    if (TranCount > 0) RollbackAll();
                }
                finally { EndFrame(f); }
            }
            line += part.Count(ch => ch == '\n') + 1;
        }
    }

    void EndFrame(Frame f)
    {
        foreach (var t in f.TableVars)
        {
            try { using var c = new NpgsqlCommand("DROP TABLE IF EXISTS " + Translator.Q(t), Pg, tx); c.ExecuteNonQuery(); } catch { }
        }
    }

    public void Error(Exception ex)
    {
        int number = 50000; byte cls = 16; string msg = ex.Message;
        switch (ex)
        {
            case SqlError se: number = se.Number; cls = se.Class; break;
            case PostgresException pe: (number, msg) = MapPg(pe); break;
            case TranslateException: number = 40000; break;
            case NotSupportedException: number = 40000; break;
        }
        LastError = number;
        if (Tds == null) throw new SqlError(number, msg, cls);
        Console.Error.WriteLine($"error {number}: {msg} | {Regex.Replace(CurrentSql ?? "", @"\s+", " ")}"
            + (ex is PostgresException ? " | PostgreSQL: " + lastPgSql : ""));
        Tds.Message(true, number, 1, cls, msg);
        Tds.Done(procDepth > 0 ? (byte)0xFF : (byte)0xFD, TdsStream.DoneError | TdsStream.DoneMore, 0, 0);
    }

    public static (int, string) MapPg(PostgresException pe)
    {
        string msg = pe.MessageText + (pe.Detail != null ? " (" + pe.Detail + ")" : "");
        int number = pe.SqlState switch
        {
            "23505" => 2627, "42P01" => 208, "42703" => 207, "23503" => 547, "22012" => 8134,
            "23502" => 515, "22001" => 8152, "42601" => 102, "22P02" => 245, "22007" => 241, "22008" => 242,
            "42P07" => 2714, "42883" => 195, "42702" => 209, "42803" => 8120, _ => 50000
        };
        if (number == 2627) msg = "Violation of PRIMARY KEY constraint. Cannot insert duplicate key. " + msg;
        if (number == 208) msg = "Invalid object name. " + msg;
        if (number == 8134) msg = "Divide by zero error encountered.";
        return (number, msg);
    }

    // ================= transactions =================
    byte[] TranBytes() => BitConverter.GetBytes(tranId);

    public void BeginTran()
    {
        if (TranCount == 0)
        {
            tx = Pg.BeginTransaction();
            tranId++;
            Tds?.EnvChangeBytes(8, TranBytes(), Array.Empty<byte>());
        }
        TranCount++;
    }

    public void CommitTran()
    {
        if (TranCount == 0) throw new SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        if (TranCount == 1)
        {
            tx.Commit(); tx = null;
            Tds?.EnvChangeBytes(9, Array.Empty<byte>(), TranBytes());
        }
        TranCount--;
    }

    public void RollbackAll()
    {
        if (TranCount == 0) throw new SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        try { tx.Rollback(); } catch { }
        tx = null; TranCount = 0; savepoints.Clear();
        Tds?.EnvChangeBytes(10, Array.Empty<byte>(), TranBytes());
    }

    /// <summary>Transaction manager request (SqlConnection.BeginTransaction, Commit, Rollback).</summary>
    public void TransactionRequest(byte[] data)
    {
        var r = new TdsReader(data);
        r.SkipAllHeaders();
        ushort type = r.UShort();
        try
        {
            switch (type)
            {
                case 5: BeginTran(); break;
                case 7: CommitTran(); break;
                case 8:
                    {
                        string name = r.Eof ? "" : r.Unicode(r.Byte() / 2);
                        if (name.Length > 0 && TranCount > 0 && savepoints.Contains(name)) RollbackTo(name); else RollbackAll();
                        break;
                    }
                case 9: { string name = r.Unicode(r.Byte() / 2); SaveTran(name); savepoints.Add(name); break; }
                default: throw new SqlError(40000, "Petición de transacción no soportada: " + type);
            }
            Tds.Done(0xFD, 0, 0, 0);
        }
        catch (Exception ex) { Error(ex); Tds.Done(0xFD, 0, 0, 0); }
    }

    void SaveTran(string name)
    {
        if (TranCount == 0) throw new SqlError(628, "Cannot issue SAVE TRANSACTION when there is no active transaction.");
        using var c = new NpgsqlCommand("SAVEPOINT " + Translator.Q("sv_" + name), Pg, tx); c.ExecuteNonQuery();
    }

    void RollbackTo(string name)
    {
        using var c = new NpgsqlCommand("ROLLBACK TO SAVEPOINT " + Translator.Q("sv_" + name), Pg, tx); c.ExecuteNonQuery();
    }

    /// <summary>The connection comes back from the client's pool: start afresh.</summary>
    public void Reset()
    {
        if (TranCount > 0) { try { tx.Rollback(); } catch { } tx = null; TranCount = 0; }
        using (var c = new NpgsqlCommand("DISCARD TEMP", Pg)) c.ExecuteNonQuery();
        cursors.Clear(); noCount = false;
        if (!Db.Equals(LoginDb, StringComparison.OrdinalIgnoreCase)) Use(LoginDb, false);
        Tds.EnvChange(18, "", "");
    }

    // ================= PostgreSQL execution =================
    string lastPgSql;

    Translator lastTranslator;

    NpgsqlCommand Command(string sql, Translator t)
    {
        lastPgSql = sql; lastTranslator = t;
        var c = new NpgsqlCommand(sql, Pg, tx);
        if (t != null)
            foreach (var (v, _) in t.Params)     // sent as text of unknown type: the SQL casts what is not text
                c.Parameters.Add(new NpgsqlParameter { NpgsqlDbType = NpgsqlDbType.Unknown, Value = Types.ToText(v) });
        return c;
    }

    T Guarded<T>(Func<T> run)
    {
        if (tx == null) return run();
        using (var s = new NpgsqlCommand("SAVEPOINT __stmt", Pg, tx)) s.ExecuteNonQuery();
        try
        {
            var r = run();
            using (var s = new NpgsqlCommand("RELEASE SAVEPOINT __stmt", Pg, tx)) s.ExecuteNonQuery();
            return r;
        }
        catch (PostgresException)
        {
            using (var s = new NpgsqlCommand("ROLLBACK TO SAVEPOINT __stmt", Pg, tx)) s.ExecuteNonQuery();
            throw;
        }
    }

    /// <summary>Learns from a PostgreSQL type error ("CASE types integer and text cannot be matched") which CASE,
    /// ISNULL/COALESCE or UNION of the last statement mixes types, and how SQL Server converts it. False when
    /// there is nothing new to learn.</summary>
    bool LearnFix(PostgresException pe)
    {
        string sql = pe.Position > 0 ? lastPgSql : pe.InternalQuery;      // a function's body reports its own text
        int at = pe.Position > 0 ? pe.Position : pe.InternalPosition;
        if (pe.SqlState != "42804" || at <= 0 || lastTranslator == null || sql == null) return false;
        var m = Regex.Match(pe.MessageText, @"^(CASE|COALESCE|UNION|INTERSECT|EXCEPT) types (.+) and (.+) cannot be matched$");
        if (!m.Success) return false;
        string kind = m.Groups[1].Value, a = m.Groups[2].Value, b = m.Groups[3].Value;
        int pos = at - 1;
        TSqlFragment node; string conv;
        if (kind == "CASE")
        {
            node = lastTranslator.NodeAt(sql, pos, x => x is SearchedCaseExpression || x is SimpleCaseExpression || x is IIfCall);
            conv = Translator.ConvOf(Translator.Higher(a, b));
        }
        else if (kind == "COALESCE")
        {
            node = lastTranslator.NodeAt(sql, pos, x => x is CoalesceExpression || x is FunctionCall);
            conv = Translator.ConvOf(node is FunctionCall ? a : Translator.Higher(a, b));      // ISNULL takes the type of its first value
        }
        else
        {
            node = lastTranslator.NodeAt(sql, pos, x => x is BinaryQueryExpression);
            conv = "union";
        }
        if (node == null || conv == null || Translator.Fixes.TryGetValue(node, out _)) return false;
        Translator.Fixes.Add(node, conv);
        return true;
    }

    /// <summary>Columns of a table (lower-case name -> type name, domains by their own name), in order.</summary>
    public Dictionary<string, string> ColumnTypes(string table)
    {
        var d = new Dictionary<string, string>();
        if (table.StartsWith("(")) return d;
        bool temp = table.StartsWith("\"#") || table.StartsWith("\"@");
        string key = Db.ToLowerInvariant() + "|" + table;
        if (!temp && columnTypes.TryGetValue(key, out var known)) return known;
        using var c = new NpgsqlCommand("SELECT a.attname::text, CASE WHEN t.typtype = 'd' THEN t.typname::text ELSE format_type(a.atttypid, NULL) END FROM pg_attribute a JOIN pg_type t ON t.oid = a.atttypid "
            + "WHERE a.attrelid = to_regclass($1) AND a.attnum > 0 AND NOT a.attisdropped ORDER BY a.attnum", Pg, tx);
        c.Parameters.Add(new NpgsqlParameter { Value = table });
        using var r = c.ExecuteReader();
        while (r.Read()) d[r.GetString(0)] = r.GetString(1);
        if (!temp && d.Count > 0) columnTypes[key] = d;
        return d;
    }

    static readonly ConcurrentDictionary<string, Dictionary<string, string>> columnTypes = new();

    /// <summary>The PostgreSQL types of the columns of a query (null when it can't be run alone).</summary>
    public List<string> ProbeTypes(string sql, Translator t)
    {
        try
        {
            return Guarded(() =>
            {
                using var c = Command("SELECT * FROM (" + sql + ") AS q LIMIT 0", t);
                using var r = c.ExecuteReader();
                return Enumerable.Range(0, r.FieldCount).Select(i => Regex.Replace(r.GetDataTypeName(i), @"\(.*?\)", "")).ToList();
            });
        }
        catch (PostgresException) { return null; }
    }

    public int NonQuery(string sql, Translator t) => Guarded(() => { using var c = Command(sql, t); return c.ExecuteNonQuery(); });

    ResultSet Query(string sql, Translator t, List<string> names) => Guarded(() =>
    {
        LoadDomainColumns();
        using var c = Command(sql, t);
        using var r = c.ExecuteReader();
        return Read(r, names, t?.BitHints);
    });

    ResultSet Read(NpgsqlDataReader r, List<string> names, HashSet<int> bitHints = null)
    {
        var rs = new ResultSet();
        int n = r.FieldCount;
        bool useNames = names != null && names.Count == n && !names.Contains("*");
        HashSet<int> bits = new(), tinies = new();
        var bitSet = bitCols ?? new(); var tinySet = tinyCols ?? new();
        System.Collections.ObjectModel.ReadOnlyCollection<Npgsql.Schema.NpgsqlDbColumn> schema = null;
        for (int i = 0; i < n; i++)
        {
            string dt = Regex.Replace(r.GetDataTypeName(i), @"\(.*?\)", "");
            if (dt == "smallint")
            {
                schema ??= r.GetColumnSchema();
                var col = schema[i];
                if (col.TableOID != 0 && col.ColumnAttributeNumber.HasValue)
                {
                    var key = (col.TableOID, (short)col.ColumnAttributeNumber.Value);
                    if (bitSet.Contains(key)) bits.Add(i);
                    else if (tinySet.Contains(key)) tinies.Add(i);
                }
            }
            string pgName = r.GetName(i);
            string name = useNames ? names[i] : (ColumnNames.TryGetValue(pgName, out var w) ? w : pgName);
            if (name == "?column?") name = "";
            // The date type is sent as datetime, so a date column comes back with a midnight time.
            // SQL Server sends such a column with its own date type.
            rs.Cols.Add(new TdsColumn
            {
                Name = name,
                Kind = bits.Contains(i) || (dt == "smallint" && useNames && bitHints != null && bitHints.Contains(i)) ? TdsKind.Bit : tinies.Contains(i) ? TdsKind.TinyInt : dt switch
                {
                    "integer" => TdsKind.Int,
                    "bigint" => TdsKind.BigInt,
                    "smallint" => TdsKind.SmallInt,
                    "boolean" => TdsKind.Bit,
                    "numeric" => TdsKind.Decimal,
                    "double precision" => TdsKind.Float,
                    "real" => TdsKind.Real,
                    "timestamp without time zone" or "timestamp with time zone" or "date" => TdsKind.DateTime,
                    "bytea" => TdsKind.VarBinary,
                    "uuid" => TdsKind.Guid,
                    _ => TdsKind.NVarChar
                }
            });
        }
        while (r.Read())
        {
            var row = new object[n];
            for (int i = 0; i < n; i++)
            {
                if (r.IsDBNull(i)) continue;
                var k = rs.Cols[i].Kind;
                object v;
                if (k == TdsKind.NVarChar) { try { v = r.GetValue(i); } catch { v = r.GetFieldValue<string>(i); } if (v is not string) v = Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture); }
                else v = r.GetValue(i);
                if (v is DateTime d && d.Kind == DateTimeKind.Utc) v = d.ToLocalTime();
                else if (v is DateOnly donly) v = donly.ToDateTime(TimeOnly.MinValue);
                else if (v is TimeOnly tonly) v = tonly.ToTimeSpan();
                row[i] = v;
            }
            rs.Rows.Add(row);
        }
        foreach (var (c, i) in rs.Cols.Select((c, i) => (c, i)))
        {
            if (c.Kind == TdsKind.Decimal)
            {
                int scale = 0, intDigits = 1;
                foreach (var row in rs.Rows)
                    if (row[i] is decimal d)
                    {
                        scale = Math.Max(scale, d.Scale);
                        intDigits = Math.Max(intDigits, Math.Truncate(Math.Abs(d)).ToString(System.Globalization.CultureInfo.InvariantCulture).Length);
                    }
                // Decimal columns are always sent with precision 38 and a scale taken from the
                // values in the rows, unlike SQL Server, which reports the declared precision and
                // scale. For example, 12.5 and 3.125 give scale 3 (intDigits 2, cap 26), so the
                // column goes out as decimal(38,3).
                scale = Math.Max(0, Math.Min(scale, 28 - intDigits));     // the client reads it into a 96-bit decimal
                c.Precision = 38; c.Scale = (byte)scale;
            }
            else if (c.Kind == TdsKind.NVarChar) c.Max = rs.Rows.Any(row => row[i] is string s && s.Length > 4000);
            else if (c.Kind == TdsKind.VarBinary) c.Max = rs.Rows.Any(row => row[i] is byte[] b && b.Length > 8000);
        }
        return rs;
    }

    public static void DomainsChanged() { bitCols = null; tinyCols = null; columnTypes.Clear(); }

    void LoadDomainColumns()
    {
        if (bitCols != null) return;
        var b = new HashSet<(uint, short)>(); var t = new HashSet<(uint, short)>();
        using var c = new NpgsqlCommand("SELECT a.attrelid::int8, a.attnum, ty.typname::text FROM pg_attribute a JOIN pg_type ty ON ty.oid = a.atttypid WHERE ty.typname IN ('tsqlbit','tsqltinyint') AND NOT a.attisdropped", Pg, tx);
        using var r = c.ExecuteReader();
        while (r.Read()) (r.GetString(2) == "tsqlbit" ? b : t).Add(((uint)r.GetInt64(0), r.GetInt16(1)));
        tinyCols = t; bitCols = b;
    }

    void Send(ResultSet rs, ushort curCmd = 0xC1)
    {
        RowCount = rs.Rows.Count;
        if (capture != null) { capture(rs); return; }
        if (Tds == null) return;
        if (rs.Cols.Count == 0) return;
        Tds.ColMetadata(rs.Cols);
        foreach (var row in rs.Rows) Tds.Row(rs.Cols, row);
        Tds.Done(procDepth > 0 ? (byte)0xFF : (byte)0xFD, (ushort)(TdsStream.DoneMore | (noCount ? 0 : TdsStream.DoneCount)), curCmd, rs.Rows.Count);
    }

    void Count(int n, ushort curCmd)
    {
        RowCount = n;
        if (Tds == null || noCount) return;
        Tds.Done(procDepth > 0 ? (byte)0xFF : (byte)0xFD, (ushort)(TdsStream.DoneMore | TdsStream.DoneCount), curCmd, n);
    }

    // ================= evaluation =================
    // ---- values worked out here without a round trip (integers, strings, variables, @@ values) ----
    sealed class NoLocal : Exception { }
    static readonly NoLocal noLocal = new();

    object Local(ScalarExpression e, Frame f)
    {
        switch (e)
        {
            case IntegerLiteral i when int.TryParse(i.Value, out var iv): return iv;
            case StringLiteral s: return s.Value;
            case NullLiteral: return null;
            case VariableReference v: { var x = f.Get(v.Name); if (x.IsTable) throw noLocal; return x.Value; }
            case GlobalVariableExpression g:
                return g.Name.ToUpperInvariant() switch
                {
                    "@@FETCH_STATUS" => FetchStatus, "@@ROWCOUNT" => RowCount, "@@TRANCOUNT" => TranCount, "@@ERROR" => LastError,
                    _ => throw noLocal
                };
            case ParenthesisExpression p: return Local(p.Expression, f);
            case UnaryExpression { UnaryExpressionType: UnaryExpressionType.Negative } u when Local(u.Expression, f) is int n: return -n;
            case BinaryExpression b when b.BinaryExpressionType is BinaryExpressionType.Add or BinaryExpressionType.Subtract or BinaryExpressionType.Multiply:
                {
                    var l = Local(b.FirstExpression, f); var r = Local(b.SecondExpression, f);
                    // Overflow in this checked arithmetic throws OverflowException, which Error
                    // has no case for, so the client gets error 50000 with the .NET message; SQL
                    // Server reports error 8115, arithmetic overflow. For example, 2147483647 + 1
                    // gives 50000 here.
                    if (l is int a && r is int c)
                        return checked(b.BinaryExpressionType == BinaryExpressionType.Add ? a + c : b.BinaryExpressionType == BinaryExpressionType.Subtract ? a - c : a * c);
                    throw noLocal;
                }
            default: throw noLocal;
        }
    }

    bool? LocalBool(BooleanExpression b, Frame f)
    {
        switch (b)
        {
            case BooleanParenthesisExpression p: return LocalBool(p.Expression, f);
            case BooleanNotExpression n: { var x = LocalBool(n.Expression, f); return x == null ? null : !x; }
            case BooleanBinaryExpression bb:
                {
                    var l = LocalBool(bb.FirstExpression, f);
                    if (bb.BinaryExpressionType == BooleanBinaryExpressionType.And) return l == false ? false : l == null ? (LocalBool(bb.SecondExpression, f) == false ? false : null) : LocalBool(bb.SecondExpression, f);
                    return l == true ? true : l == null ? (LocalBool(bb.SecondExpression, f) == true ? true : null) : LocalBool(bb.SecondExpression, f);
                }
            case BooleanIsNullExpression n: { var v = Local(n.Expression, f); return n.IsNot ? v != null : v == null; }
            case BooleanComparisonExpression c:
                {
                    var l = Local(c.FirstExpression, f); var r = Local(c.SecondExpression, f);
                    if (l == null || r == null) return null;
                    int cmp;
                    if (l is int a && r is int d) cmp = a.CompareTo(d);
                    else if (l is short or int or long && r is short or int or long) cmp = Convert.ToInt64(l).CompareTo(Convert.ToInt64(r));
                    else throw noLocal;
                    return c.ComparisonType switch
                    {
                        BooleanComparisonType.Equals => cmp == 0,
                        BooleanComparisonType.GreaterThan => cmp > 0,
                        BooleanComparisonType.LessThan => cmp < 0,
                        BooleanComparisonType.GreaterThanOrEqualTo or BooleanComparisonType.NotLessThan => cmp >= 0,
                        BooleanComparisonType.LessThanOrEqualTo or BooleanComparisonType.NotGreaterThan => cmp <= 0,
                        _ => cmp != 0
                    };
                }
            default: throw noLocal;
        }
    }

    public object Eval(ScalarExpression e, Frame f, string pgType = null)
    {
        if (pgType == null || pgType == "integer")
        {
            try { var v = Local(e, f); if (pgType == null || v is int || v == null) return v; } catch (NoLocal) { }
        }
        switch (e)
        {
            case NullLiteral: return null;
            case IntegerLiteral i when pgType == null || pgType == "integer": return int.Parse(i.Value);
            case StringLiteral s when pgType == null || Types.IsText(pgType) && !pgType.StartsWith("varchar("): return s.Value;
            case VariableReference v when pgType == null: return f.Get(v.Name).Value;
        }
        var t = new Translator(this, f);
        string x = t.Expr(e);
        string sql = "SELECT " + (pgType != null ? "CAST(" + x + " AS " + pgType + ")" : x);
        var rs = Query(sql, t, null);
        return rs.Rows.Count == 0 ? null : rs.Rows[0][0];
    }

    public bool EvalBool(BooleanExpression b, Frame f)
    {
        try { return LocalBool(b, f) == true; } catch (NoLocal) { }
        var t = new Translator(this, f);
        var rs = Query("SELECT CASE WHEN " + t.Pred(b) + " THEN 1 ELSE 0 END", t, null);
        return Convert.ToInt32(rs.Rows[0][0]) == 1;
    }

    public static object ConvertTo(Variable v, object val)
    {
        if (val == null || val is DBNull) return null;
        if (val is string blank && blank.Trim().Length == 0 && v.Kind is TdsKind.Int or TdsKind.BigInt or TdsKind.SmallInt or TdsKind.TinyInt or TdsKind.Bit) val = 0;     // '' is 0
        // Only FormatException and ArgumentOutOfRangeException become error 245, so a bad date
        // string also gets 245. SQL Server uses 241 for a date it cannot read and 242 for an
        // out-of-range one. An OverflowException, for example converting '3000000000' to int,
        // escapes unmapped, where SQL Server gives 248 or 8115.
        try
        {
            var ci = System.Globalization.CultureInfo.InvariantCulture;
            // TinyInt goes through Convert.ToInt16, so values from 256 to 32767 and negatives are
            // kept, unlike SQL Server's tinyint, which allows only 0 to 255. Math.Round on
            // decimals rounds halves to even, so 2.345 to scale 2 gives 2.34, where SQL Server
            // rounds away from zero and gives 2.35.
            return v.Kind switch
            {
                TdsKind.Int => Convert.ToInt32(val is decimal d ? Math.Truncate(d) : val, ci),
                TdsKind.BigInt => Convert.ToInt64(val is decimal d2 ? Math.Truncate(d2) : val, ci),
                TdsKind.SmallInt or TdsKind.TinyInt => Convert.ToInt16(val, ci),
                TdsKind.Bit => val is bool b ? b : val is string sb && bool.TryParse(sb.Trim(), out var tf) ? tf : Convert.ToDecimal(val, ci) != 0,     // 'TRUE'/'FALSE' too
                TdsKind.Decimal => Math.Round(Convert.ToDecimal(val, ci), v.Scale),
                TdsKind.Float => Convert.ToDouble(val, ci),
                TdsKind.Real => Convert.ToSingle(val, ci),
                TdsKind.DateTime => val is DateTime ? val : val is string str ? ParseDate(str) : Convert.ToDateTime(val, ci),
                TdsKind.NVarChar => val is string ? val : Types.ToText(val),
                _ => val
            };
        }
        catch (Exception e) when (e is FormatException || e is ArgumentOutOfRangeException) { throw new SqlError(245, $"Conversion failed when converting the value '{val}' to data type {v.PgType}."); }
    }

    static readonly Regex ymd = new(@"^\s*(\d{4})-?(\d{1,2})-?(\d{1,2})(?:[ T]+(\d{1,2}):(\d{2})(?::(\d{2})(?:[.:](\d{1,3}))?)?)?\s*$");
    static readonly Regex dmy = new(@"^\s*(\d{1,2})[/.-](\d{1,2})[/.-](\d{2,4})(?:\s+(\d{1,2}):(\d{2})(?::(\d{2})(?:[.:](\d{1,3}))?)?\s*([AaPp][Mm])?)?\s*$");
    static readonly Regex timeOnly = new(@"^\s*(\d{1,2}):(\d{2})(?::(\d{2})(?:[.:](\d{1,3}))?)?\s*$");

    /// <summary>Text to datetime as the server reads it with day-first dates (dd/mm/yyyy, dd-mm-yyyy), ISO dates,
    /// yyyymmdd, a time alone (on 1900-01-01) and '' (1900-01-01).</summary>
    public static DateTime ParseDate(string s)
    {
        if (s.Trim().Length == 0) return new DateTime(1900, 1, 1);
        static int G(Match m, int i) => m.Groups[i].Success && m.Groups[i].Value.Length > 0 ? int.Parse(m.Groups[i].Value) : 0;
        // Fractions are padded to milliseconds ("5" gives 500) and kept exact, whereas SQL
        // Server's datetime rounds to .000, .003 or .007.
        static int Ms(Match m, int i) => m.Groups[i].Success && m.Groups[i].Value.Length > 0 ? int.Parse(m.Groups[i].Value.PadRight(3, '0')) : 0;
        var m = ymd.Match(s);
        // DateTime accepts any year from 1 up, so '0001-01-01' is read here; SQL Server's datetime
        // refuses years before 1753.
        if (m.Success) return new DateTime(G(m, 1), G(m, 2), G(m, 3), G(m, 4), G(m, 5), G(m, 6), Ms(m, 7));
        // Slash, dot and dash dates are always read day first, whatever the session's settings;
        // SQL Server follows SET DATEFORMAT and SET LANGUAGE, so with mdy, '02/03/2020' means
        // February 3 there but 2 March here.
        m = dmy.Match(s);
        if (m.Success)
        {
            int y = G(m, 3); if (m.Groups[3].Value.Length == 2) y += y < 50 ? 2000 : 1900;
            int h = G(m, 4);
            if (m.Groups[8].Success) { bool pm = char.ToUpperInvariant(m.Groups[8].Value[0]) == 'P'; if (pm && h < 12) h += 12; if (!pm && h == 12) h = 0; }
            return new DateTime(y, G(m, 2), G(m, 1), h, G(m, 5), G(m, 6), Ms(m, 7));
        }
        m = timeOnly.Match(s);
        if (m.Success) return new DateTime(1900, 1, 1, G(m, 1), G(m, 2), G(m, 3), Ms(m, 4));
        return Convert.ToDateTime(s, System.Globalization.CultureInfo.InvariantCulture);
    }

    void Assign(Variable v, ScalarExpression e, Frame f)
    {
        if (v.Kind == TdsKind.Bit) { v.Value = ConvertTo(v, Eval(e, f, "integer")); return; }
        v.Value = ConvertTo(v, Eval(e, f, v.PgType));
    }

    Variable DeclareVar(Frame f, string name, DataTypeReference dt)
    {
        if (dt is SqlDataTypeReference s && s.SqlDataTypeOption == SqlDataTypeOption.Bit) return f.Declare(name, "smallint", TdsKind.Bit);
        if (dt is SqlDataTypeReference s2 && s2.SqlDataTypeOption == SqlDataTypeOption.TinyInt) return f.Declare(name, "smallint", TdsKind.TinyInt);
        return f.Declare(name, Types.PgType(dt, false));
    }
}
