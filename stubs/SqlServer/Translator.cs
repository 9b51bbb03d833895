// Stand-in for Microsoft SQL Server: turns T-SQL syntax trees (ScriptDom) into PostgreSQL text.
// A SQL Server database is a PostgreSQL schema; identifiers fold to lower case; variables become $n parameters.
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

public sealed class TranslateException : Exception { public TranslateException(string m) : base(m) { } }

/// <summary>Translates one statement; collects the parameters (variable values) it uses.</summary>
public sealed class Translator
{
    readonly Frame frame;
    readonly Session session;
    public readonly List<(object Value, string PgType)> Params = new();
    readonly Dictionary<string, string> paramOfVar = new(StringComparer.OrdinalIgnoreCase);

    public Translator(Session s, Frame f) { session = s; frame = f; }

    public static string Q(string name) => "\"" + name.ToLowerInvariant().Replace("\"", "\"\"") + "\"";
    public static string Lit(string s) => "'" + s.Replace("'", "''") + "'";

    // ---------- names ----------
    public string Table(SchemaObjectName n)
    {
        string baseName = n.BaseIdentifier.Value;
        string db = n.DatabaseIdentifier?.Value;
        string schema = n.SchemaIdentifier?.Value;
        if (baseName.StartsWith("#")) return Q(baseName);
        string lb = baseName.ToLowerInvariant();
        // sys.databases and sysdatabases list the PostgreSQL schemas with only the name, dbid and
        // database_id columns. SQL Server's views carry many more columns.
        if (lb == "sysdatabases" || (schema != null && schema.Equals("sys", StringComparison.OrdinalIgnoreCase) && lb == "databases"))
            return "(SELECT nspname::public.citext AS name, oid::int AS dbid, oid::int AS database_id FROM pg_namespace WHERE nspname NOT LIKE 'pg\\_%' AND nspname NOT IN ('information_schema','public'))";
        // sys.objects, sysobjects, sys.tables, sys.views and sys.procedures all give the same rows
        // here: tables, views and procedures together. SQL Server's sys.tables lists only user
        // tables, sys.views only views and sys.procedures only procedures. Procedures also get
        // object id 0 here instead of a real id.
        if (lb == "sysobjects" || (schema != null && schema.Equals("sys", StringComparison.OrdinalIgnoreCase) && (lb == "objects" || lb == "tables" || lb == "views" || lb == "procedures")))
        {
            string sch = db != null ? Lit(db.ToLowerInvariant()) : "current_schema()";
            return "(SELECT c.relname::public.citext AS name, c.oid::int AS id, c.oid::int AS object_id, (CASE c.relkind WHEN 'v' THEN 'V' ELSE 'U' END)::text AS type, (CASE c.relkind WHEN 'v' THEN 'V' ELSE 'U' END)::text AS xtype FROM pg_class c JOIN pg_namespace s ON s.oid = c.relnamespace WHERE s.nspname = " + sch + " AND c.relkind IN ('r','v')"
                + " UNION ALL SELECT name::public.citext, 0, 0, 'P', 'P' FROM public.__procs WHERE db = " + sch + ")";
        }
        // sys.columns and syscolumns give only four columns, with the PostgreSQL relation oid
        // standing as object_id. SQL Server's sys.columns carries type, length and nullability as
        // well.
        if (lb == "syscolumns" || (schema != null && schema.Equals("sys", StringComparison.OrdinalIgnoreCase) && lb == "columns"))
            return "(SELECT a.attname::public.citext AS name, a.attrelid::int AS object_id, a.attrelid::int AS id, a.attnum::int AS column_id FROM pg_attribute a WHERE a.attnum > 0 AND NOT a.attisdropped)";
        if (schema != null && schema.Equals("INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase))
        {
            // names compared as the server's CI collation does; TABLE_CATALOG is the database, TABLE_SCHEMA dbo
            string sch = db != null ? Lit(db.ToLowerInvariant()) : "current_schema()";
            string common = "table_schema::public.citext AS table_catalog, 'dbo'::public.citext AS table_schema, table_name::public.citext AS table_name";
            switch (lb)
            {
                case "tables":
                    return "(SELECT " + common + ", (CASE table_type WHEN 'VIEW' THEN 'VIEW' ELSE 'BASE TABLE' END)::public.citext AS table_type FROM information_schema.tables WHERE table_schema = " + sch + ")";
                case "views":
                    return "(SELECT " + common + ", view_definition::text AS view_definition FROM information_schema.views WHERE table_schema = " + sch + ")";
                case "columns":
                    return "(SELECT " + common + ", column_name::public.citext AS column_name, ordinal_position::int AS ordinal_position, column_default::text AS column_default, is_nullable::public.citext AS is_nullable, "
                        + "(CASE WHEN domain_name = 'citext' OR udt_name = 'citext' THEN 'varchar' WHEN domain_name = 'tsqlbit' THEN 'bit' WHEN domain_name = 'tsqltinyint' THEN 'tinyint' WHEN data_type = 'timestamp without time zone' THEN 'datetime' ELSE data_type END)::public.citext AS data_type, "
                        + "character_maximum_length::int AS character_maximum_length, numeric_precision::smallint AS numeric_precision, numeric_scale::int AS numeric_scale FROM information_schema.columns WHERE table_schema = " + sch + ")";
                case "routines":
                    return "(SELECT " + sch + "::public.citext AS routine_catalog, 'dbo'::public.citext AS routine_schema, name::public.citext AS routine_name, 'PROCEDURE'::public.citext AS routine_type FROM public.__procs WHERE db = " + sch
                        + " UNION ALL SELECT " + sch + "::public.citext, 'dbo'::public.citext, p.proname::public.citext, 'FUNCTION'::public.citext FROM pg_proc p JOIN pg_namespace n ON n.oid = p.pronamespace WHERE n.nspname = " + sch + ")";
            }
            // Other INFORMATION_SCHEMA views go straight to PostgreSQL's own views, so their
            // columns and rows follow PostgreSQL rather than SQL Server.
            return "information_schema." + Q(baseName);
        }
        if (db != null) return Q(db) + "." + Q(baseName);
        return Q(baseName);
    }

    // ---------- expressions ----------
    public Dictionary<string, string> Substitute;
    /// <summary>Text variables as typed text (where PostgreSQL can't infer the type of a bare parameter).</summary>
    public bool TypeTextParams;

    public string Var(string name)
    {
        if (Substitute != null && Substitute.TryGetValue(name, out var sx)) return sx;
        if (paramOfVar.TryGetValue(name, out var p)) return p;
        var v = frame.Get(name);
        string r;
        if (v.IsTable) r = Q(v.TableName);
        else if (v.Value == null) r = Types.IsText(v.PgType) ? "NULL" : "CAST(NULL AS " + v.PgType + ")";
        else
        {
            Params.Add((v.Value, v.PgType));
            r = Types.IsText(v.PgType) && !TypeTextParams ? "$" + Params.Count : "CAST($" + Params.Count + " AS " + v.PgType + ")";
        }
        paramOfVar[name] = r;
        return r;
    }

    public string Value(object value, string pgType)
    {
        if (value == null) return "CAST(NULL AS " + pgType + ")";
        Params.Add((value, pgType));
        return Types.IsText(pgType) ? "$" + Params.Count : "CAST($" + Params.Count + " AS " + pgType + ")";
    }

    public string Expr(ScalarExpression e)
    {
        switch (e)
        {
            case null: return "NULL";
            case VariableReference v: return Var(v.Name);
            case GlobalVariableExpression g: return Global(g.Name);
            case IntegerLiteral i:
                return long.TryParse(i.Value, out var lv) && (lv > int.MaxValue || lv < int.MinValue) ? i.Value + "::bigint" : i.Value;
            case NumericLiteral n: return n.Value + "::numeric";
            case RealLiteral r: return r.Value + "::float8";
            case MoneyLiteral m: return m.Value.TrimStart('$') + "::numeric(19,4)";
            case StringLiteral s: return Lit(s.Value);
            case NullLiteral: return "NULL";
            case BinaryLiteral b: return "'\\x" + b.Value.Substring(2) + "'::bytea";
            case DefaultLiteral: return "DEFAULT";
            case ColumnReferenceExpression c: return Column(c);
            case ParenthesisExpression p: return "(" + Expr(p.Expression) + ")";
            case UnaryExpression u:
                return (u.UnaryExpressionType == UnaryExpressionType.Negative ? "-" : u.UnaryExpressionType == UnaryExpressionType.BitwiseNot ? "~" : "+") + Expr(u.Expression);
            case BinaryExpression b:
                {
                    string op = b.BinaryExpressionType switch
                    {
                        BinaryExpressionType.Add => "+",
                        BinaryExpressionType.Subtract => "-",
                        BinaryExpressionType.Multiply => "*",
                        BinaryExpressionType.Divide => "/",
                        BinaryExpressionType.Modulo => "%",
                        BinaryExpressionType.BitwiseAnd => "&",
                        BinaryExpressionType.BitwiseOr => "|",
                        _ => "#"
                    };
                    return Expr(b.FirstExpression) + " " + op + " " + Expr(b.SecondExpression);
                }
            case CastCall c: return Cast(c.Parameter, c.DataType, null);
            // TRY_CAST and TRY_CONVERT translate exactly like CAST and CONVERT. A failing
            // conversion therefore raises an error instead of giving NULL as SQL Server does.
            case TryCastCall c: return Cast(c.Parameter, c.DataType, null);
            case ConvertCall c: return Cast(c.Parameter, c.DataType, c.Style);
            case TryConvertCall c: return Cast(c.Parameter, c.DataType, c.Style);
            case CoalesceExpression c:
                {
                    string conv = Fix(c);
                    return Mark(c, "COALESCE(" + Conv(c.Expressions[0], conv) + string.Concat(c.Expressions.Skip(1).Select(x => ", " + (conv != null ? Conv(x, conv) : Fallback(c.Expressions[0], x)))) + ")");
                }
            case NullIfExpression n: return "NULLIF(" + Expr(n.FirstExpression) + ", " + Expr(n.SecondExpression) + ")";
            case IIfCall i:
                {
                    string conv = Fix(i);
                    return Mark(i, "(CASE WHEN " + Pred(i.Predicate) + " THEN " + Conv(i.ThenExpression, conv) + " ELSE " + Conv(i.ElseExpression, conv) + " END)");
                }
            case SearchedCaseExpression c:
                {
                    string conv = Fix(c);
                    var sb = new StringBuilder("(CASE");
                    foreach (var w in c.WhenClauses) sb.Append(" WHEN ").Append(Pred(w.WhenExpression)).Append(" THEN ").Append(Conv(w.ThenExpression, conv));
                    if (c.ElseExpression != null) sb.Append(" ELSE ").Append(Conv(c.ElseExpression, conv));
                    return Mark(c, sb.Append(" END)").ToString());
                }
            case SimpleCaseExpression c:
                {
                    string conv = Fix(c);
                    var sb = new StringBuilder("(CASE ").Append(IsTextish(c.InputExpression) && c.WhenClauses.All(w => w.WhenExpression is StringLiteral) ? "CAST(" + Expr(c.InputExpression) + " AS public.citext)" : Expr(c.InputExpression));
                    foreach (var w in c.WhenClauses) sb.Append(" WHEN ").Append(Expr(w.WhenExpression)).Append(" THEN ").Append(Conv(w.ThenExpression, conv));
                    if (c.ElseExpression != null) sb.Append(" ELSE ").Append(Conv(c.ElseExpression, conv));
                    return Mark(c, sb.Append(" END)").ToString());
                }
            case ScalarSubquery s: return "(" + Query(s.QueryExpression, null) + ")";
            case LeftFunctionCall l: return "left(CAST(" + Expr(l.Parameters[0]) + " AS text), " + Expr(l.Parameters[1]) + ")";
            case RightFunctionCall r: return "right(CAST(" + Expr(r.Parameters[0]) + " AS text), " + Expr(r.Parameters[1]) + ")";
            case ParameterlessCall p:
                // Every niladic call other than CURRENT_TIMESTAMP, such as SESSION_USER or
                // SYSTEM_USER, gives the fixed name sa. SQL Server returns the actual user or
                // login.
                return p.ParameterlessCallType == ParameterlessCallType.CurrentTimestamp ? "statement_timestamp()::timestamp(3)" : "'sa'";
            case FunctionCall f: return Function(f);
            default: throw new TranslateException("Expresión T-SQL no soportada: " + e.GetType().Name);
        }
    }

    /// <summary>A number given as the replacement of ISNULL/COALESCE takes the type of the first value (as SQL Server converts it).</summary>
    string Fallback(ScalarExpression first, ScalarExpression alt)
    {
        if (first is Literal) return Expr(alt);
        if (IsBlank(alt)) return "public.__blank(" + Expr(first) + ")";     // '' as 0, 1900-01-01 ... for the type of the first
        string num = alt switch
        {
            IntegerLiteral i => i.Value,
            NumericLiteral n => n.Value,
            UnaryExpression { UnaryExpressionType: UnaryExpressionType.Negative, Expression: IntegerLiteral i2 } => "-" + i2.Value,
            UnaryExpression { UnaryExpressionType: UnaryExpressionType.Negative, Expression: NumericLiteral n2 } => "-" + n2.Value,
            _ => null
        };
        return num != null ? Lit(num) : Expr(alt);
    }

    static readonly HashSet<string> textFunctions = new(StringComparer.OrdinalIgnoreCase) { "LTRIM", "RTRIM", "TRIM", "SUBSTRING", "REPLACE", "UPPER", "LOWER", "REPLICATE", "STR", "CONCAT" };

    /// <summary>A text value that is no column (variable, string function, concatenation, CAST to char types):
    /// compared with text, it is compared ignoring case (columns are citext already).</summary>
    bool IsTextish(ScalarExpression e)
    {
        e = Unwrap(e);
        return IsTextVar(e)
            || e is FunctionCall f && f.CallTarget == null && textFunctions.Contains(f.FunctionName.Value)
            || e is LeftFunctionCall || e is RightFunctionCall
            || e is CastCall cc && Types.IsText(Types.PgType(cc.DataType, false))
            || e is ConvertCall cv && Types.IsText(Types.PgType(cv.DataType, false))
            || e is BinaryExpression { BinaryExpressionType: BinaryExpressionType.Add } b
                && (Unwrap(b.FirstExpression) is StringLiteral || Unwrap(b.SecondExpression) is StringLiteral || IsTextish(b.FirstExpression) || IsTextish(b.SecondExpression));
    }

    bool IsTextVar(ScalarExpression e) =>
        Unwrap(e) is VariableReference v && Substitute == null && frame.Vars.TryGetValue(v.Name, out var x) && !x.IsTable && Types.IsText(x.PgType);

    /// <summary>What '' becomes in a column of this PostgreSQL type (null: as it is).</summary>
    static string BlankOf(string pgType) => pgType switch
    {
        "integer" or "bigint" or "smallint" or "tsqlbit" or "tsqltinyint" or "double precision" or "real" => "0",
        "timestamp without time zone" or "date" => "timestamp '1900-01-01'",
        _ => null
    };

    /// <summary>A value written to a column of the given type: a text literal is read as the server reads it
    /// ('' as 0 or 1900-01-01, a time alone on 1900-01-01).</summary>
    string TextInto(ScalarExpression x, string pgType)
    {
        if (x is not StringLiteral sl)
            return pgType is "tsqlbit" && IsTextVar(x) ? "public.__bit(" + Expr(x) + ")" : Expr(x);     // 'True'/'False' in a text parameter
        if (pgType is "timestamp without time zone" or "date") return "public.__cts(" + Lit(sl.Value) + ")";
        if (pgType is "tsqlbit" or "boolean" && bool.TryParse(sl.Value.Trim(), out var tf)) return tf ? "1" : "0";     // 'True'/'False' as bit
        return IsBlank(x) && BlankOf(pgType) is string b ? b : Expr(x);
    }

    static bool IsBlank(ScalarExpression e) => e is StringLiteral sl && sl.Value.Trim().Length == 0;

    // ---------- mixed types (CASE, ISNULL/COALESCE, UNION) ----------
    /// <summary>Nodes whose translation is marked in the SQL text (/*&lt;k*/ ... /*&gt;k*/), so that a PostgreSQL
    /// type error at a position can be traced back to the CASE, COALESCE or UNION that caused it.</summary>
    public readonly List<TSqlFragment> Marked = new();

    string Mark(TSqlFragment node, string sql)
    {
        int k = Marked.Count; Marked.Add(node);
        return "/*<" + k + "*/" + sql + "/*>" + k + "*/";
    }

    /// <summary>The innermost marked node of the given kind around a (0-based) position of the SQL text.</summary>
    public TSqlFragment NodeAt(string sql, int pos, Func<TSqlFragment, bool> kind)
    {
        var starts = new Dictionary<int, int>();
        TSqlFragment best = null; int bestStart = -1;
        foreach (Match m in Regex.Matches(sql, @"/\*([<>])(\d+)\*/"))
        {
            int k = int.Parse(m.Groups[2].Value);
            if (m.Groups[1].Value == "<") { starts[k] = m.Index; continue; }
            if (!starts.TryGetValue(k, out int st) || k >= Marked.Count) continue;
            if (st <= pos && pos < m.Index && st > bestStart && kind(Marked[k])) { best = Marked[k]; bestStart = st; }
        }
        return best;
    }

    /// <summary>Conversions learnt from PostgreSQL's type errors: node -> function that brings each branch to the
    /// type SQL Server would give (by type precedence; for ISNULL the type of the first value).</summary>
    public static readonly System.Runtime.CompilerServices.ConditionalWeakTable<TSqlFragment, string> Fixes = new();

    static string Fix(TSqlFragment node) => Fixes.TryGetValue(node, out var v) ? v : null;

    string Conv(ScalarExpression e, string conv)
    {
        if (conv == null || e is NullLiteral) return Expr(e);
        if (conv == "text") return "CAST(" + Expr(e) + " AS text)";
        return "public." + conv + "(" + Expr(e) + ")";
    }

    /// <summary>The conversion function towards a PostgreSQL type (as named in its error messages).</summary>
    public static string ConvOf(string pgType) => pgType switch
    {
        "timestamp without time zone" or "timestamp" or "date" or "timestamp with time zone" => "__cts",
        "double precision" or "real" => "__cflt",
        "numeric" => "__cnum",
        "bigint" => "__cbig",
        "integer" or "smallint" or "tsqlbit" or "tsqltinyint" => "__cint",
        "text" or "citext" or "public.citext" or "character varying" or "character" => "text",
        _ => null
    };

    static readonly string[] precedence = { "text", "citext", "public.citext", "character varying", "character", "boolean", "tsqlbit", "tsqltinyint", "smallint", "integer", "bigint", "numeric", "real", "double precision", "date", "timestamp without time zone", "timestamp with time zone" };

    /// <summary>Of two types, the one SQL Server converts to (higher precedence).</summary>
    public static string Higher(string a, string b) => Array.IndexOf(precedence, a) >= Array.IndexOf(precedence, b) ? a : b;

    string Global(string name)
    {
        switch (name.ToUpperInvariant())
        {
            case "@@ROWCOUNT": return session.RowCount.ToString();
            case "@@ERROR": return session.LastError.ToString();
            case "@@TRANCOUNT": return session.TranCount.ToString();
            case "@@FETCH_STATUS": return session.FetchStatus.ToString();
            case "@@IDENTITY": return "public.__lastval()";
            case "@@SPID": return "pg_backend_pid()";
            // @@SERVERNAME and @@VERSION are fixed texts, and @@DATEFIRST is always 7 whatever the
            // session set. SQL Server reports the real server, its version and the current SET
            // DATEFIRST value.
            case "@@SERVERNAME": return "'SQLSTANDIN'";
            case "@@VERSION": return "'Microsoft SQL Server (stand-in on PostgreSQL)'";
            case "@@DATEFIRST": return "7";
            default: throw new TranslateException("Variable global no soportada: " + name);
        }
    }

    string Column(ColumnReferenceExpression c)
    {
        if (c.ColumnType == ColumnType.Wildcard)
        {
            if (c.MultiPartIdentifier == null || c.MultiPartIdentifier.Count == 0) return "*";
            return string.Join(".", c.MultiPartIdentifier.Identifiers.Select(i => Q(i.Value))) + ".*";
        }
        var ids = c.MultiPartIdentifier.Identifiers.Select(i => i.Value).ToList();
        if (ids.Count == 3) ids.RemoveAt(0);                 // dbo.T.col -> T.col
        else if (ids.Count == 4) ids.RemoveRange(0, 2);      // DB.dbo.T.col -> T.col (the FROM entry is aliased T)
        return string.Join(".", ids.Select(Q));
    }

    static string DatePartName(ScalarExpression e)
    {
        string p = e is StringLiteral sl ? sl.Value : e.ScriptTokenStream[e.FirstTokenIndex].Text.Trim('[', ']');
        return p.ToLowerInvariant() switch
        {
            "yy" or "yyyy" or "year" => "year",
            "qq" or "q" or "quarter" => "quarter",
            "mm" or "m" or "month" => "month",
            "dy" or "y" or "dayofyear" => "dayofyear",
            "dd" or "d" or "day" => "day",
            "wk" or "ww" or "week" => "week",
            "dw" or "w" or "weekday" => "weekday",
            "hh" or "hour" => "hour",
            "mi" or "n" or "minute" => "minute",
            "ss" or "s" or "second" => "second",
            "ms" or "millisecond" => "millisecond",
            _ => p.ToLowerInvariant()
        };
    }

    string Args(FunctionCall f, int from = 0) => string.Join(", ", f.Parameters.Skip(from).Select(Expr));
    string A(FunctionCall f, int i) => Expr(f.Parameters[i]);
    string T(FunctionCall f, int i) => "CAST(" + Expr(f.Parameters[i]) + " AS text)";

    string Function(FunctionCall f)
    {
        string name = f.FunctionName.Value.ToUpperInvariant();
        string over = f.OverClause != null ? Over(f.OverClause) : "";
        string distinct = f.UniqueRowFilter == UniqueRowFilter.Distinct ? "DISTINCT " : "";
        if (f.CallTarget is MultiPartIdentifierCallTarget mt)
        {
            // user function dbo.fn(...) or DB.dbo.fn(...)
            var ids = mt.MultiPartIdentifier.Identifiers.Select(i => i.Value).ToList();
            string sch = ids.Count >= 2 ? Q(ids[0]) + "." : "";
            return sch + Q(f.FunctionName.Value) + "(" + Args(f) + ")";
        }
        switch (name)
        {
            case "ISNULL":
                {
                    string conv = Fix(f);
                    return Mark(f, "COALESCE(" + Conv(f.Parameters[0], conv) + ", " + (conv != null ? Conv(f.Parameters[1], conv) : Fallback(f.Parameters[0], f.Parameters[1])) + ")");
                }
            // SYSDATETIME is cut to milliseconds like GETDATE. SQL Server returns it as
            // datetime2(7).
            case "GETDATE": case "SYSDATETIME": case "CURRENT_TIMESTAMP": return "statement_timestamp()::timestamp(3)";
            case "GETUTCDATE": return "(statement_timestamp() AT TIME ZONE 'UTC')::timestamp(3)";
            case "LEN": return "length(rtrim(" + T(f, 0) + "))";
            case "DATALENGTH": return "octet_length(" + T(f, 0) + ")";
            case "LTRIM": return "ltrim(" + T(f, 0) + ")";
            case "RTRIM": return "rtrim(" + T(f, 0) + ")";
            case "TRIM": return "btrim(" + T(f, 0) + ")";
            case "UPPER": return "upper(" + T(f, 0) + ")";
            case "LOWER": return "lower(" + T(f, 0) + ")";
            case "SUBSTRING": return "substr(" + T(f, 0) + ", " + A(f, 1) + ", " + A(f, 2) + ")";
            case "REPLACE": return "replace(" + T(f, 0) + ", " + T(f, 1) + ", " + T(f, 2) + ")";
            case "REPLICATE": return "repeat(" + T(f, 0) + ", " + A(f, 1) + ")";
            case "SPACE": return "repeat(' ', " + A(f, 0) + ")";
            case "REVERSE": return "reverse(" + T(f, 0) + ")";
            case "CHARINDEX": return "public.__charindex(" + T(f, 0) + ", " + T(f, 1) + (f.Parameters.Count > 2 ? ", " + A(f, 2) : "") + ")";
            case "PATINDEX": return "public.__patindex(" + T(f, 0) + ", " + T(f, 1) + ")";
            case "STR": return "public.__str(CAST(" + A(f, 0) + " AS float8)" + (f.Parameters.Count > 1 ? ", " + A(f, 1) : "") + (f.Parameters.Count > 2 ? ", " + A(f, 2) : "") + ")";
            case "CONCAT": return "concat(" + Args(f) + ")";
            case "CHAR": return "chr(" + A(f, 0) + ")";
            case "ASCII": return "ascii(" + T(f, 0) + ")";
            case "YEAR": return "public.__datepart('year', " + A(f, 0) + ")";
            case "MONTH": return "public.__datepart('month', " + A(f, 0) + ")";
            case "DAY": return "public.__datepart('day', " + A(f, 0) + ")";
            case "DATEPART": return "public.__datepart('" + DatePartName(f.Parameters[0]) + "', " + A(f, 1) + ")";
            case "DATENAME": return "public.__datename('" + DatePartName(f.Parameters[0]) + "', " + A(f, 1) + ")";
            case "DATEADD": return "public.__dateadd('" + DatePartName(f.Parameters[0]) + "', " + A(f, 1) + ", " + A(f, 2) + ")";
            case "DATEDIFF": return "public.__datediff('" + DatePartName(f.Parameters[0]) + "', " + A(f, 1) + ", " + A(f, 2) + ")";
            case "EOMONTH": return "public.__eomonth(" + A(f, 0) + ")";
            case "DATEFROMPARTS": return "make_date(" + Args(f) + ")::timestamp";
            case "ISDATE": return "public.__isdate(" + T(f, 0) + ")";
            case "ISNUMERIC": return "public.__isnumeric(" + T(f, 0) + ")";
            case "ROUND":
                // the result keeps the type of the value (float stays float, int stays int), as the server gives it
                return "public.__round(" + A(f, 0) + ", " + A(f, 1) + (f.Parameters.Count > 2 ? ", " + A(f, 2) : "") + ")";
            case "CEILING": return "ceil(" + A(f, 0) + ")";
            case "FLOOR": case "ABS": case "SQRT": case "POWER": case "SIGN": case "EXP": case "LOG10": case "PI":
                return name.ToLowerInvariant() + "(" + Args(f) + ")";
            // The optional second argument of LOG (the base) is not used, so LOG(x, b) still gives
            // the natural logarithm of x.
            case "LOG": return "ln(" + A(f, 0) + ")";
            // A seed passed to RAND is ignored, so RAND(n) does not give a repeatable sequence as
            // it does in SQL Server.
            case "RAND": return "random()";
            case "NEWID": return "gen_random_uuid()";
            // @@IDENTITY, SCOPE_IDENTITY() and IDENT_CURRENT(...) all become the same call, and
            // the table named in IDENT_CURRENT is ignored. SQL Server distinguishes scope, session
            // and table for these.
            case "SCOPE_IDENTITY": case "IDENT_CURRENT": return "public.__lastval()";
            case "OBJECT_ID": return "public.__object_id(" + T(f, 0) + ")";
            case "DB_NAME": return f.Parameters.Count == 0 ? Lit(session.Db) : "(SELECT nspname::text FROM pg_namespace WHERE oid = " + A(f, 0) + ")";
            case "DB_ID": return "(SELECT oid::int FROM pg_namespace WHERE nspname = lower(" + (f.Parameters.Count > 0 ? T(f, 0) : "current_schema()") + "))";
            case "USER_NAME": case "SUSER_SNAME": case "SUSER_NAME": case "CURRENT_USER": case "SYSTEM_USER": return "'sa'";
            // The client's workstation: clients run on this machine (127.0.0.1 only).
            case "HOST_NAME": return Lit(Environment.MachineName);
            // APP_NAME always gives the empty string. SQL Server returns the application name the
            // client sent at login.
            case "APP_NAME": return "''";
            case "ERROR_MESSAGE": return Value(frame.ErrorMessage, "text");
            case "ERROR_NUMBER": return Value(frame.ErrorNumber, "integer");
            // ERROR_SEVERITY is always 16, and ERROR_STATE and ERROR_LINE are always 1, once an
            // error was caught. ERROR_PROCEDURE is always NULL. SQL Server reports the actual
            // values of the error.
            case "ERROR_SEVERITY": return Value(frame.ErrorMessage == null ? null : 16, "integer");
            case "ERROR_STATE": return Value(frame.ErrorMessage == null ? null : 1, "integer");
            case "ERROR_LINE": return Value(frame.ErrorMessage == null ? null : 1, "integer");
            case "ERROR_PROCEDURE": return "CAST(NULL AS text)";
            // XACT_STATE gives only 1 or 0, never -1. SQL Server uses -1 for a transaction that
            // can no longer be committed.
            case "XACT_STATE": return session.TranCount > 0 ? "1" : "0";
            case "COUNT":
                if (f.Parameters.Count == 1 && f.Parameters[0] is ColumnReferenceExpression cs && cs.ColumnType == ColumnType.Wildcard)
                    return "CAST(count(*)" + over + " AS integer)";
                return "CAST(count(" + distinct + Args(f) + ")" + over + " AS integer)";
            case "COUNT_BIG":
                if (f.Parameters.Count == 1 && f.Parameters[0] is ColumnReferenceExpression cb && cb.ColumnType == ColumnType.Wildcard)
                    return "count(*)" + over;
                return "count(" + distinct + Args(f) + ")" + over;
            case "SUM": return "public.__sum(" + distinct + Args(f) + ")" + over;
            case "AVG": return "public.__avg(" + distinct + Args(f) + ")" + over;
            case "MAX": case "MIN": case "STDEV": case "VAR":
                return (name == "STDEV" ? "stddev" : name == "VAR" ? "variance" : name.ToLowerInvariant()) + "(" + distinct + Args(f) + ")" + over;
            case "ROW_NUMBER": case "RANK": case "DENSE_RANK": case "NTILE": case "LAG": case "LEAD": case "FIRST_VALUE": case "LAST_VALUE":
                return name.ToLowerInvariant() + "(" + Args(f) + ")" + over;
            case "FORMAT": return "public.__format(" + A(f, 0) + ", " + T(f, 1) + ")";
            default:
                return Q(f.FunctionName.Value) + "(" + Args(f) + ")" + over;
        }
    }

    string Over(OverClause o)
    {
        var parts = new List<string>();
        if (o.Partitions.Count > 0) parts.Add("PARTITION BY " + string.Join(", ", o.Partitions.Select(Expr)));
        if (o.OrderByClause != null) parts.Add(OrderBy(o.OrderByClause));
        return " OVER (" + string.Join(" ", parts) + ")";
    }

    string Cast(ScalarExpression arg, DataTypeReference dt, ScalarExpression style)
    {
        string pg = Types.PgType(dt, false);
        string a = Expr(arg);
        string st = style != null ? Expr(style) : null;
        if (Types.IsText(pg))
        {
            if (st != null) return "public.__fmt(" + a + ", " + st + ")" + (pg.StartsWith("varchar(") ? "::" + pg : "");
            return "CAST(" + a + " AS " + pg + ")";
        }
        if (pg.StartsWith("timestamp") || pg == "date")
        {
            if (st != null) return "public.__todate(" + a + ", " + st + ")" + (pg == "date" ? "::date" : "");
            return "CAST(public.__cts(" + a + ") AS " + pg + ")";      // '' is 1900-01-01, a time alone is on 1900-01-01
        }
        if (pg == "boolean") return "CAST(CAST(" + a + " AS integer) AS boolean)";
        if (pg == "integer" || pg == "bigint" || pg == "smallint") return "CAST(public.__toint(" + a + ") AS " + pg + ")";
        return "CAST(" + a + " AS " + pg + ")";
    }

    // ---------- predicates ----------
    public string Pred(BooleanExpression b)
    {
        switch (b)
        {
            case BooleanComparisonExpression c:
                {
                    string op = c.ComparisonType switch
                    {
                        BooleanComparisonType.Equals => "=",
                        BooleanComparisonType.GreaterThan => ">",
                        BooleanComparisonType.LessThan => "<",
                        BooleanComparisonType.GreaterThanOrEqualTo => ">=",
                        BooleanComparisonType.LessThanOrEqualTo => "<=",
                        BooleanComparisonType.NotEqualToBrackets => "<>",
                        BooleanComparisonType.NotEqualToExclamation => "<>",
                        BooleanComparisonType.NotLessThan => ">=",
                        BooleanComparisonType.NotGreaterThan => "<=",
                        _ => "="
                    };
                    // x = '': the empty string is converted to the type of x (0 for numbers, 1900-01-01 for dates)
                    if (IsBlank(c.SecondExpression) && c.FirstExpression is not Literal) return Expr(c.FirstExpression) + " " + op + " public.__blank(" + Expr(c.FirstExpression) + ")";
                    if (IsBlank(c.FirstExpression) && c.SecondExpression is not Literal) return "public.__blank(" + Expr(c.SecondExpression) + ") " + op + " " + Expr(c.SecondExpression);
                    // a text variable against a text literal or variable compares ignoring case, as the CI collation does
                    if ((IsTextish(c.FirstExpression) && (c.SecondExpression is StringLiteral || IsTextish(c.SecondExpression)))
                        || (IsTextish(c.SecondExpression) && c.FirstExpression is StringLiteral))
                        return "CAST(" + Expr(c.FirstExpression) + " AS public.citext) " + op + " CAST(" + Expr(c.SecondExpression) + " AS public.citext)";
                    return Expr(c.FirstExpression) + " " + op + " " + Expr(c.SecondExpression);
                }
            case BooleanBinaryExpression bb:
                return Pred(bb.FirstExpression) + (bb.BinaryExpressionType == BooleanBinaryExpressionType.And ? " AND " : " OR ") + Pred(bb.SecondExpression);
            case BooleanNotExpression n: return "NOT (" + Pred(n.Expression) + ")";
            case BooleanParenthesisExpression p: return "(" + Pred(p.Expression) + ")";
            case BooleanIsNullExpression n: return Expr(n.Expression) + (n.IsNot ? " IS NOT NULL" : " IS NULL");
            case LikePredicate l:
                // ILIKE treats [ ] and [^ ] as literal characters. SQL Server's LIKE reads them as
                // character classes, so patterns such as '[A-C]%' match differently here.
                return "CAST(" + Expr(l.FirstExpression) + " AS text)" + (l.NotDefined ? " NOT ILIKE " : " ILIKE ") + "CAST(" + Expr(l.SecondExpression) + " AS text)"
                    + (l.EscapeExpression != null ? " ESCAPE " + Expr(l.EscapeExpression) : "");
            case InPredicate i when i.Subquery == null && IsTextish(i.Expression) && i.Values.All(v => v is StringLiteral):
                return "CAST(" + Expr(i.Expression) + " AS public.citext)" + (i.NotDefined ? " NOT IN (" : " IN (") + string.Join(", ", i.Values.Select(Expr)) + ")";
            case InPredicate i:
                return Expr(i.Expression) + (i.NotDefined ? " NOT IN (" : " IN (") + (i.Subquery != null ? Query(i.Subquery.QueryExpression, null) : string.Join(", ", i.Values.Select(Expr))) + ")";
            case ExistsPredicate e: return "EXISTS (" + Query(e.Subquery.QueryExpression, null) + ")";
            case BooleanTernaryExpression t:
                return Expr(t.FirstExpression) + (t.TernaryExpressionType == BooleanTernaryExpressionType.NotBetween ? " NOT BETWEEN " : " BETWEEN ") + Expr(t.SecondExpression) + " AND " + Expr(t.ThirdExpression);
            case SubqueryComparisonPredicate s:
                {
                    string op = s.ComparisonType switch { BooleanComparisonType.Equals => "=", BooleanComparisonType.GreaterThan => ">", BooleanComparisonType.LessThan => "<", BooleanComparisonType.GreaterThanOrEqualTo => ">=", BooleanComparisonType.LessThanOrEqualTo => "<=", _ => "<>" };
                    return Expr(s.Expression) + " " + op + (s.SubqueryComparisonPredicateType == SubqueryComparisonPredicateType.All ? " ALL (" : " ANY (") + Query(s.Subquery.QueryExpression, null) + ")";
                }
            default: throw new TranslateException("Condición T-SQL no soportada: " + b.GetType().Name);
        }
    }

    // ---------- queries ----------
    /// <summary>Translates a query. names (if not null) gets the result column names as written (null entry = from PostgreSQL).</summary>
    public string Query(QueryExpression q, List<string> names, string limitOverride = null)
    {
        switch (q)
        {
            case QuerySpecification s: return Spec(s, names);
            case QueryParenthesisExpression p: return "(" + Query(p.QueryExpression, names) + ")";
            case BinaryQueryExpression b:
                {
                    string op = b.BinaryQueryExpressionType switch { BinaryQueryExpressionType.Union => "UNION", BinaryQueryExpressionType.Except => "EXCEPT", _ => "INTERSECT" };
                    if (b.All) op += " ALL";
                    if (Fix(b) != null && FixedUnion(b, names) is string fixedSql) return Mark(b, fixedSql);
                    string l = Branch(b.FirstQueryExpression, names), r = Branch(b.SecondQueryExpression, null);
                    string sql = l + " " + op + " " + r;
                    if (b.OrderByClause != null) sql += " " + OrderBy(b.OrderByClause, true);
                    return Mark(b, sql);
                }
            default: throw new TranslateException("Consulta no soportada: " + q.GetType().Name);
        }
    }

    static string OpOf(BinaryQueryExpression b) =>
        (b.BinaryQueryExpressionType == BinaryQueryExpressionType.Union ? "UNION" : b.BinaryQueryExpressionType == BinaryQueryExpressionType.Except ? "EXCEPT" : "INTERSECT") + (b.All ? " ALL" : "");

    /// <summary>Conversions of the columns of a UNION branch (function per column, null = as it is).</summary>
    readonly Dictionary<QuerySpecification, string[]> branchConv = new();

    /// <summary>A UNION whose branches mix numbers or dates with text (in any column): each branch's columns are
    /// probed on PostgreSQL and brought to the type SQL Server gives the column (the higher precedence).</summary>
    string FixedUnion(BinaryQueryExpression top, List<string> names)
    {
        if (Substitute != null) return null;
        var leaves = new List<QueryExpression>(); var ops = new List<string>();
        void Collect(QueryExpression q)
        {
            if (q is BinaryQueryExpression b && (b == top || b.OrderByClause == null))
            {
                Collect(b.FirstQueryExpression); ops.Add(OpOf(b)); Collect(b.SecondQueryExpression);
            }
            else leaves.Add(q);
        }
        Collect(top);
        var specs = new List<QuerySpecification>();
        var types = new List<List<string>>();
        foreach (var leaf in leaves)
        {
            var q = leaf; while (q is QueryParenthesisExpression qp) q = qp.QueryExpression;
            if (q is not QuerySpecification spec || spec.SelectElements.Any(e => e is not SelectScalarExpression)) return null;
            specs.Add(spec);
            var sub = new Translator(session, frame) { TypeTextParams = true };
            var tl = session.ProbeTypes(sub.Query(leaf, null), sub);
            if (tl == null) return null;
            types.Add(tl);
        }
        int n = types[0].Count;
        for (int k = 0; k < leaves.Count; k++)
        {
            var conv = new string[n];
            for (int i = 0; i < n && i < types[k].Count; i++)
            {
                string target = types.Where(x => i < x.Count).Select(x => x[i]).Aggregate(Higher);
                if (types[k][i] != target && types[k][i] != "unknown") conv[i] = ConvOf(target) ?? target;
                else if (types[k][i] == "unknown" && ConvOf(target) is string c0 && c0 != "text") conv[i] = c0;
            }
            branchConv[specs[k]] = conv;
        }
        bool saved = TypeTextParams; TypeTextParams = true;
        var sb = new StringBuilder();
        try
        {
            for (int k = 0; k < leaves.Count; k++)
            {
                if (k > 0) sb.Append(' ').Append(ops[k - 1]).Append(' ');
                sb.Append(Branch(leaves[k], k == 0 ? names : null));
            }
        }
        finally { TypeTextParams = saved; }
        if (top.OrderByClause != null) sb.Append(' ').Append(OrderBy(top.OrderByClause, true));
        return sb.ToString();
    }

    string Branch(QueryExpression q, List<string> names)
    {
        string s = Query(q, names);
        if (q is QuerySpecification qs && (qs.OrderByClause != null || qs.TopRowFilter != null)) return "(" + s + ")";
        return s;
    }

    public List<SelectSetVariable> Assignments;

    /// <summary>The columns (names as written) that * gives for a FROM entry, or null where they are not known.</summary>
    List<string> StarNames(TableReference r)
    {
        switch (r)
        {
            case null: return null;
            case QueryDerivedTable d: return derivedNames.TryGetValue(d, out var dn) ? dn : null;
            case NamedTableReference n:
                {
                    var so = n.SchemaObject;
                    if (so.SchemaIdentifier != null && !so.SchemaIdentifier.Value.Equals("dbo", StringComparison.OrdinalIgnoreCase)) return null;
                    return Session.TableColumns.TryGetValue(session.TableKey(so), out var tc) ? tc : null;
                }
            case QualifiedJoin j: { var a = StarNames(j.FirstTableReference); var b = StarNames(j.SecondTableReference); return a != null && b != null ? a.Concat(b).ToList() : null; }
            case UnqualifiedJoin u: { var a = StarNames(u.FirstTableReference); var b = StarNames(u.SecondTableReference); return a != null && b != null ? a.Concat(b).ToList() : null; }
            case JoinParenthesisTableReference p: return StarNames(p.Join);
            default: return null;
        }
    }

    /// <summary>The FROM entry an alias (or table name) names.</summary>
    static TableReference FindSource(string name, IEnumerable<TableReference> refs)
    {
        foreach (var r in refs)
        {
            switch (r)
            {
                case QueryDerivedTable d when d.Alias != null && d.Alias.Value.Equals(name, StringComparison.OrdinalIgnoreCase): return d;
                case NamedTableReference n when (n.Alias?.Value ?? n.SchemaObject.BaseIdentifier.Value).Equals(name, StringComparison.OrdinalIgnoreCase): return n;
                case QualifiedJoin j: { var x = FindSource(name, new[] { j.FirstTableReference, j.SecondTableReference }); if (x != null) return x; break; }
                case UnqualifiedJoin u: { var x = FindSource(name, new[] { u.FirstTableReference, u.SecondTableReference }); if (x != null) return x; break; }
                case JoinParenthesisTableReference p: { var x = FindSource(name, new[] { p.Join }); if (x != null) return x; break; }
            }
        }
        return null;
    }

    /// <summary>Column names (as written) of the derived tables translated so far.</summary>
    readonly Dictionary<QueryDerivedTable, List<string>> derivedNames = new();

    string Spec(QuerySpecification s, List<string> names)
    {
        var sb = new StringBuilder("SELECT ");
        if (s.UniqueRowFilter == UniqueRowFilter.Distinct) sb.Append("DISTINCT ");
        var els = new List<string>();
        // FROM first, so that * over derived tables gives their column names as written
        var fromRefs = s.FromClause?.TableReferences;
        string fromSql = fromRefs != null ? string.Join(", ", fromRefs.Select(TableRef)) : null;
        foreach (var el in s.SelectElements)
        {
            switch (el)
            {
                case SelectStarExpression st:
                    els.Add(st.Qualifier == null ? "*" : string.Join(".", st.Qualifier.Identifiers.Skip(Math.Max(0, st.Qualifier.Count - 2)).Select(i => Q(i.Value))) + ".*");
                    if (names != null)
                    {
                        List<string> known = null;
                        if (fromRefs != null)
                        {
                            if (st.Qualifier == null)
                            {
                                var parts = fromRefs.Select(StarNames).ToList();
                                if (parts.All(x => x != null)) known = parts.SelectMany(x => x).ToList();
                            }
                            else known = StarNames(FindSource(st.Qualifier.Identifiers.Last().Value, fromRefs));
                        }
                        if (known != null) names.AddRange(known); else names.Add("*");
                    }
                    break;
                case SelectScalarExpression se:
                    {
                        string alias = se.ColumnName?.Value ?? se.ColumnName?.Identifier?.Value;
                        string x = Expr(se.Expression);
                        if (branchConv.TryGetValue(s, out var bconv) && els.Count < bconv.Length && bconv[els.Count] is string cv)
                        {
                            x = cv == "text" ? "CAST(" + x + " AS text)" : cv.StartsWith("__") ? "public." + cv + "(" + x + ")" : "CAST(" + x + " AS " + cv + ")";
                            if (alias == null && Unwrap(se.Expression) is ColumnReferenceExpression cr0 && cr0.ColumnType == ColumnType.Regular) alias = cr0.MultiPartIdentifier.Identifiers.Last().Value;
                        }
                        if (se.Expression is VariableReference vb && Substitute == null && frame.Get(vb.Name).Kind == TdsKind.Bit && !frame.Get(vb.Name).IsTable)
                            x = "CAST(CAST(" + x + " AS integer) AS boolean)";
                        if (names != null && IsBitExpression(se.Expression)) (BitHints ??= new()).Add(els.Count);
                        if (alias != null) { els.Add(x + " AS " + Q(alias)); names?.Add(alias); Session.ColumnNames.TryAdd(alias.ToLowerInvariant(), alias); }
                        else if (Unwrap(se.Expression) is ColumnReferenceExpression cr && cr.ColumnType == ColumnType.Regular)
                        { els.Add(x); names?.Add(cr.MultiPartIdentifier.Identifiers.Last().Value); }
                        else { els.Add(x); names?.Add(""); }
                        break;
                    }
                case SelectSetVariable sv:
                    (Assignments ??= new()).Add(sv);
                    els.Add(Expr(sv.Expression));
                    break;
                default: throw new TranslateException("Elemento de SELECT no soportado: " + el.GetType().Name);
            }
        }
        sb.Append(string.Join(", ", els));
        if (fromSql != null) sb.Append(" FROM ").Append(fromSql);
        if (s.WhereClause?.SearchCondition != null)
        {
            bool typed = TypeTextParams; TypeTextParams = false;     // compared in WHERE, a parameter takes the type of the other side
            try { sb.Append(" WHERE ").Append(Pred(s.WhereClause.SearchCondition)); } finally { TypeTextParams = typed; }
        }
        if (s.GroupByClause != null)
            sb.Append(" GROUP BY ").Append(string.Join(", ", s.GroupByClause.GroupingSpecifications.Select(g =>
                g is ExpressionGroupingSpecification eg ? Expr(eg.Expression) : throw new TranslateException("GROUP BY no soportado"))));
        if (s.HavingClause != null) sb.Append(" HAVING ").Append(Pred(s.HavingClause.SearchCondition));
        if (s.OrderByClause != null) sb.Append(' ').Append(OrderBy(s.OrderByClause));
        if (s.OffsetClause != null) sb.Append(" OFFSET ").Append(Expr(s.OffsetClause.OffsetExpression)).Append(" LIMIT ").Append(Expr(s.OffsetClause.FetchExpression));
        // TOP ... PERCENT adds no limit at all, and WITH TIES is not applied. SQL Server returns
        // that share of the rows, or the tied rows as well.
        if (s.TopRowFilter != null && !s.TopRowFilter.Percent) sb.Append(" LIMIT ").Append(Expr(s.TopRowFilter.Expression));
        return sb.ToString();
    }

    /// <summary>ORDER BY; after a UNION a qualified column (C.COL) names the result column COL.</summary>
    public HashSet<int> BitHints;

    static bool IsBitExpression(ScalarExpression e)
    {
        e = Unwrap(e);
        ScalarExpression first = e switch
        {
            FunctionCall f when f.FunctionName.Value.Equals("ISNULL", StringComparison.OrdinalIgnoreCase) && f.Parameters.Count > 0 => f.Parameters[0],
            CoalesceExpression c => c.Expressions[0],
            _ => null
        };
        return first != null && Unwrap(first) is ColumnReferenceExpression cr && cr.ColumnType == ColumnType.Regular
            && Session.BitColumnNames.ContainsKey(cr.MultiPartIdentifier.Identifiers.Last().Value.ToLowerInvariant());
    }

    static ScalarExpression Unwrap(ScalarExpression e) { while (e is ParenthesisExpression p) e = p.Expression; return e; }

    public string OrderBy(OrderByClause o, bool union = false) =>
        "ORDER BY " + string.Join(", ", o.OrderByElements.Select(e =>
            (union && e.Expression is ColumnReferenceExpression cr && cr.ColumnType == ColumnType.Regular ? Q(cr.MultiPartIdentifier.Identifiers.Last().Value) : Expr(e.Expression)) + (e.SortOrder == SortOrder.Descending ? " DESC NULLS LAST" : " NULLS FIRST")));

    public string TableRef(TableReference t)
    {
        switch (t)
        {
            case NamedTableReference n:
                return Table(n.SchemaObject) + (n.Alias != null ? " AS " + Q(n.Alias.Value) : (n.SchemaObject.DatabaseIdentifier != null || Table(n.SchemaObject).StartsWith("(") ? " AS " + Q(n.SchemaObject.BaseIdentifier.Value) : ""));
            case QualifiedJoin j:
                {
                    string kind = j.QualifiedJoinType switch
                    {
                        QualifiedJoinType.Inner => "INNER JOIN",
                        QualifiedJoinType.LeftOuter => "LEFT JOIN",
                        QualifiedJoinType.RightOuter => "RIGHT JOIN",
                        _ => "FULL JOIN"
                    };
                    return TableRef(j.FirstTableReference) + " " + kind + " " + TableRef(j.SecondTableReference) + " ON " + Pred(j.SearchCondition);
                }
            case UnqualifiedJoin u:
                return u.UnqualifiedJoinType switch
                {
                    UnqualifiedJoinType.CrossJoin => TableRef(u.FirstTableReference) + " CROSS JOIN " + TableRef(u.SecondTableReference),
                    UnqualifiedJoinType.CrossApply => TableRef(u.FirstTableReference) + " CROSS JOIN LATERAL " + TableRef(u.SecondTableReference),
                    _ => TableRef(u.FirstTableReference) + " LEFT JOIN LATERAL " + TableRef(u.SecondTableReference) + " ON true"
                };
            case QueryDerivedTable d:
                {
                    var inner = new List<string>();
                    string q = Query(d.QueryExpression, inner);
                    if (d.Columns.Count > 0) derivedNames[d] = d.Columns.Select(c => c.Value).ToList();
                    else if (!inner.Contains("*") && inner.All(x => x.Length > 0)) derivedNames[d] = inner;
                    return "(" + q + ") AS " + Q(d.Alias?.Value ?? "t")
                        + (d.Columns.Count > 0 ? "(" + string.Join(", ", d.Columns.Select(c => Q(c.Value))) + ")" : "");
                }
            case JoinParenthesisTableReference p: return "(" + TableRef(p.Join) + ")";
            case InlineDerivedTable iv:
                return "(VALUES " + string.Join(", ", iv.RowValues.Select(r => "(" + string.Join(", ", r.ColumnValues.Select(Expr)) + ")")) + ") AS " + Q(iv.Alias?.Value ?? "v")
                    + (iv.Columns.Count > 0 ? "(" + string.Join(", ", iv.Columns.Select(c => Q(c.Value))) + ")" : "");
            case VariableTableReference v: return Var(v.Variable.Name) + (v.Alias != null ? " AS " + Q(v.Alias.Value) : " AS " + Q(v.Variable.Name));
            case SchemaObjectFunctionTableReference f:
                return Table(f.SchemaObject) + "(" + string.Join(", ", f.Parameters.Select(Expr)) + ")" + (f.Alias != null ? " AS " + Q(f.Alias.Value) : "");
            default: throw new TranslateException("Tabla no soportada: " + t.GetType().Name);
        }
    }

    // ---------- data modification ----------
    string Target(TableReference t) => t switch
    {
        NamedTableReference n => Table(n.SchemaObject),
        VariableTableReference v => Var(v.Variable.Name),
        _ => throw new TranslateException("Destino no soportado: " + t.GetType().Name)
    };

    public string Insert(InsertSpecification s, Func<ExecuteInsertSource, string> execSource)
    {
        var sb = new StringBuilder("INSERT INTO ").Append(Target(s.Target));
        if (s.Columns.Count > 0) sb.Append(" (").Append(string.Join(", ", s.Columns.Select(c => Q(c.MultiPartIdentifier.Identifiers.Last().Value)))).Append(')');
        switch (s.InsertSource)
        {
            case ValuesInsertSource v when v.IsDefaultValues: sb.Append(" DEFAULT VALUES"); break;
            case ValuesInsertSource v:
                {
                    // '' for a number or date column is 0 / 1900-01-01 (the server converts it)
                    List<string> cols = null; Dictionary<string, string> types = null;
                    if (v.RowValues.Any(r => r.ColumnValues.Any(x => x is StringLiteral || IsTextVar(x))))
                    {
                        types = session.ColumnTypes(Target(s.Target));
                        cols = s.Columns.Count > 0 ? s.Columns.Select(c => c.MultiPartIdentifier.Identifiers.Last().Value.ToLowerInvariant()).ToList() : types.Keys.ToList();
                    }
                    sb.Append(" VALUES ").Append(string.Join(", ", v.RowValues.Select(r => "(" + string.Join(", ", r.ColumnValues.Select((x, i) =>
                        cols != null && i < cols.Count && types.TryGetValue(cols[i], out var ty) ? TextInto(x, ty) : Expr(x))) + ")")));
                    break;
                }
            case SelectInsertSource sel: sb.Append(' ').Append(Query(sel.Select, null)); break;
            case ExecuteInsertSource ex: sb.Append(' ').Append(execSource(ex)); break;
            default: throw new TranslateException("INSERT no soportado");
        }
        return sb.ToString();
    }

    /// <summary>Finds the FROM entry an UPDATE/DELETE target names (alias or table), for the ctid self-join.</summary>
    static string FindTargetInFrom(string target, IList<TableReference> refs)
    {
        foreach (var r in refs)
        {
            switch (r)
            {
                case NamedTableReference n:
                    if (n.Alias != null && n.Alias.Value.Equals(target, StringComparison.OrdinalIgnoreCase)) return n.Alias.Value;
                    if (n.Alias == null && n.SchemaObject.BaseIdentifier.Value.Equals(target, StringComparison.OrdinalIgnoreCase)) return n.SchemaObject.BaseIdentifier.Value;
                    break;
                case QualifiedJoin j: { var x = FindTargetInFrom(target, new[] { j.FirstTableReference, j.SecondTableReference }); if (x != null) return x; break; }
                case UnqualifiedJoin u: { var x = FindTargetInFrom(target, new[] { u.FirstTableReference, u.SecondTableReference }); if (x != null) return x; break; }
                case JoinParenthesisTableReference p: { var x = FindTargetInFrom(target, new[] { p.Join }); if (x != null) return x; break; }
            }
        }
        return null;
    }

    static SchemaObjectName FindTableOfAlias(string alias, IList<TableReference> refs)
    {
        foreach (var r in refs)
        {
            switch (r)
            {
                case NamedTableReference n when n.Alias != null && n.Alias.Value.Equals(alias, StringComparison.OrdinalIgnoreCase): return n.SchemaObject;
                case QualifiedJoin j: { var x = FindTableOfAlias(alias, new[] { j.FirstTableReference, j.SecondTableReference }); if (x != null) return x; break; }
                case UnqualifiedJoin u: { var x = FindTableOfAlias(alias, new[] { u.FirstTableReference, u.SecondTableReference }); if (x != null) return x; break; }
                case JoinParenthesisTableReference p: { var x = FindTableOfAlias(alias, new[] { p.Join }); if (x != null) return x; break; }
            }
        }
        return null;
    }

    (string target, string fromPart, string joinCond) DmlTarget(TableReference target, FromClause from)
    {
        if (from == null) return (Target(target), null, null);
        string tname = (target as NamedTableReference)?.SchemaObject.BaseIdentifier.Value;
        string inFrom = tname != null && (target as NamedTableReference).SchemaObject.SchemaIdentifier == null ? FindTargetInFrom(tname, from.TableReferences) : null;
        string fromSql = string.Join(", ", from.TableReferences.Select(TableRef));
        if (inFrom == null) return (Target(target), fromSql, null);
        var real = FindTableOfAlias(tname, from.TableReferences) ?? ((NamedTableReference)target).SchemaObject;
        return (Table(real) + " AS \"__t\"", fromSql, "\"__t\".ctid = " + Q(inFrom) + ".ctid");
    }

    public string Update(UpdateSpecification u)
    {
        var (target, fromSql, join) = DmlTarget(u.Target, u.FromClause);
        var sets = new List<string>();
        foreach (var sc in u.SetClauses)
        {
            if (sc is AssignmentSetClause a && a.Column != null)
            {
                string col = Q(a.Column.MultiPartIdentifier.Identifiers.Last().Value);
                string val = (a.NewValue is StringLiteral || IsTextVar(a.NewValue)) && session.ColumnTypes(Target(u.Target)).TryGetValue(a.Column.MultiPartIdentifier.Identifiers.Last().Value.ToLowerInvariant(), out var ty)
                    ? TextInto(a.NewValue, ty) : Expr(a.NewValue);
                string qualified = join != null ? "\"__t\"." + col : col;
                // Only +=, -=, *= and /= keep the column's old value. Any other compound
                // assignment, such as %=, &=, |= or ^=, falls to the default branch and stores the
                // right-hand value alone.
                val = a.AssignmentKind switch
                {
                    AssignmentKind.AddEquals => qualified + " + " + val,
                    AssignmentKind.SubtractEquals => qualified + " - " + val,
                    AssignmentKind.MultiplyEquals => qualified + " * " + val,
                    AssignmentKind.DivideEquals => qualified + " / " + val,
                    _ => val
                };
                sets.Add(col + " = " + val);
            }
            else throw new TranslateException("SET de UPDATE no soportado");
        }
        var sb = new StringBuilder("UPDATE ").Append(target).Append(" SET ").Append(string.Join(", ", sets));
        if (fromSql != null) sb.Append(" FROM ").Append(fromSql);
        var conds = new List<string>();
        if (join != null) conds.Add(join);
        if (u.WhereClause?.SearchCondition != null) conds.Add("(" + Pred(u.WhereClause.SearchCondition) + ")");
        if (conds.Count > 0) sb.Append(" WHERE ").Append(string.Join(" AND ", conds));
        return sb.ToString();
    }

    public string Delete(DeleteSpecification d)
    {
        var (target, fromSql, join) = DmlTarget(d.Target, d.FromClause);
        var sb = new StringBuilder("DELETE FROM ").Append(target);
        if (fromSql != null) sb.Append(" USING ").Append(fromSql);
        var conds = new List<string>();
        if (join != null) conds.Add(join);
        if (d.WhereClause?.SearchCondition != null) conds.Add("(" + Pred(d.WhereClause.SearchCondition) + ")");
        if (conds.Count > 0) sb.Append(" WHERE ").Append(string.Join(" AND ", conds));
        return sb.ToString();
    }

    // ---------- DDL ----------
    public string ColumnDef(ColumnDefinition c, IDictionary<string, string> names)
    {
        names[c.ColumnIdentifier.Value.ToLowerInvariant()] = c.ColumnIdentifier.Value;
        if (c.ComputedColumnExpression != null)
            return Q(c.ColumnIdentifier.Value) + " " + "numeric GENERATED ALWAYS AS (" + Expr(c.ComputedColumnExpression) + ") STORED";
        string type = Types.PgType(c.DataType, true);
        if (type == "public.tsqlbit") Session.BitColumnNames[c.ColumnIdentifier.Value.ToLowerInvariant()] = true;
        // An IDENTITY column of a non-integer type, such as decimal, becomes bigint (tinyint
        // becomes smallint), so the column's declared type is not kept.
        if (c.IdentityOptions != null && type != "integer" && type != "smallint" && type != "bigint") type = type == "public.tsqltinyint" ? "smallint" : "bigint";
        var sb = new StringBuilder(Q(c.ColumnIdentifier.Value)).Append(' ').Append(type);
        if (c.IdentityOptions != null)
        {
            string seed = c.IdentityOptions.IdentitySeed != null ? Expr(c.IdentityOptions.IdentitySeed) : "1";
            string inc = c.IdentityOptions.IdentityIncrement != null ? Expr(c.IdentityOptions.IdentityIncrement) : "1";
            // GENERATED BY DEFAULT accepts an explicit value for the identity column in any
            // INSERT. SQL Server refuses such a value unless SET IDENTITY_INSERT is ON for the
            // table.
            sb.Append(" GENERATED BY DEFAULT AS IDENTITY (START WITH ").Append(seed).Append(" INCREMENT BY ").Append(inc).Append(')');
        }
        if (c.DefaultConstraint != null) sb.Append(" DEFAULT ").Append(Expr(c.DefaultConstraint.Expression));
        // Column constraints other than NULL, NOT NULL, PRIMARY KEY, UNIQUE and DEFAULT, such as
        // CHECK or FOREIGN KEY, are skipped without any error and are not enforced.
        foreach (var k in c.Constraints)
        {
            switch (k)
            {
                case NullableConstraintDefinition n: sb.Append(n.Nullable ? " NULL" : " NOT NULL"); break;
                case UniqueConstraintDefinition u: sb.Append(u.IsPrimaryKey ? " PRIMARY KEY" : " UNIQUE"); break;
                case DefaultConstraintDefinition dc: sb.Append(" DEFAULT ").Append(Expr(dc.Expression)); break;
            }
        }
        return sb.ToString();
    }

    /// <summary>
    /// Table-level constraints other than PRIMARY KEY and UNIQUE, such as FOREIGN KEY or CHECK,
    /// give null rather than a constraint.
    /// </summary>
    public string TableConstraint(ConstraintDefinition k) => k switch
    {
        UniqueConstraintDefinition u => (u.IsPrimaryKey ? "PRIMARY KEY (" : "UNIQUE (") + string.Join(", ", u.Columns.Select(c => Q(c.Column.MultiPartIdentifier.Identifiers.Last().Value))) + ")",
        _ => null
    };
}

/// <summary>T-SQL type names to PostgreSQL types.</summary>
public static class Types
{
    public static bool IsText(string pg) => pg == "text" || pg == "public.citext" || pg.StartsWith("varchar") || pg.StartsWith("char");

    public static string PgType(DataTypeReference dt, bool column)
    {
        string name; IList<Literal> ps;
        if (dt is SqlDataTypeReference s) { name = s.SqlDataTypeOption.ToString().ToLowerInvariant(); ps = s.Parameters; }
        else if (dt is UserDataTypeReference u) { name = u.Name.BaseIdentifier.Value.ToLowerInvariant(); ps = u.Parameters; }
        else if (dt is XmlDataTypeReference) return "text";
        else throw new TranslateException("Tipo no soportado: " + dt.GetType().Name);
        string P(int i) => ps.Count > i ? ps[i].Value : null;
        switch (name)
        {
            case "int": return "integer";
            case "bigint": return "bigint";
            case "smallint": return "smallint";
            case "tinyint": return column ? "public.tsqltinyint" : "smallint";
            case "bit": return column ? "public.tsqlbit" : "boolean";
            case "decimal": case "numeric":
                return ps.Count > 0 ? "numeric(" + P(0) + "," + (P(1) ?? "0") + ")" : "numeric(18,0)";
            case "money": return "numeric(19,4)";
            case "smallmoney": return "numeric(10,4)";
            case "float": return ps.Count > 0 && int.TryParse(P(0), out var fp) && fp <= 24 ? "real" : "float8";
            case "real": return "real";
            case "char": case "varchar": case "nchar": case "nvarchar": case "text": case "ntext": case "sysname":
                // Every character column becomes citext with no length or padding, so varchar(n)
                // or char(n) limits are not enforced. SQL Server truncates or rejects longer
                // values and pads char(n).
                if (column) return "public.citext";
                if (ps.Count > 0 && !P(0).Equals("max", StringComparison.OrdinalIgnoreCase) && (name.EndsWith("char"))) return "varchar(" + P(0) + ")";
                return "text";
            // datetime, smalldatetime, datetime2 and datetimeoffset all become a millisecond
            // timestamp. Datetime2 loses its finer precision, datetimeoffset its offset, and
            // smalldatetime is not rounded to the minute as SQL Server rounds it.
            case "datetime": case "smalldatetime": case "datetime2": case "datetimeoffset": return "timestamp(3)";
            case "date": return "date";
            case "time": return "time";
            // timestamp and rowversion become plain bytea, which gets no automatic value on insert
            // or update. SQL Server sets and changes a rowversion itself.
            case "image": case "varbinary": case "binary": case "timestamp": case "rowversion": return "bytea";
            case "uniqueidentifier": return "uuid";
            case "sql_variant": case "xml": return "text";
            default: throw new TranslateException("Tipo T-SQL no soportado: " + name);
        }
    }

    public static string PgOfKind(TdsKind k, byte p, byte s) => k switch
    {
        TdsKind.Int => "integer",
        TdsKind.BigInt => "bigint",
        TdsKind.SmallInt => "smallint",
        TdsKind.TinyInt => "smallint",
        TdsKind.Bit => "boolean",
        TdsKind.Decimal => p > 0 ? $"numeric({p},{s})" : "numeric",
        TdsKind.Float => "float8",
        TdsKind.Real => "real",
        TdsKind.DateTime => "timestamp(3)",
        TdsKind.VarBinary => "bytea",
        TdsKind.Guid => "uuid",
        _ => "text"
    };

    public static TdsKind KindOfPg(string pg)
    {
        pg = pg.ToLowerInvariant();
        if (pg == "integer") return TdsKind.Int;
        if (pg == "bigint") return TdsKind.BigInt;
        if (pg == "smallint" || pg == "public.tsqltinyint") return TdsKind.SmallInt;
        if (pg == "boolean" || pg == "public.tsqlbit") return TdsKind.Bit;
        if (pg.StartsWith("numeric")) return TdsKind.Decimal;
        if (pg == "float8") return TdsKind.Float;
        if (pg == "real") return TdsKind.Real;
        if (pg.StartsWith("timestamp") || pg == "date" || pg == "time") return TdsKind.DateTime;
        if (pg == "bytea") return TdsKind.VarBinary;
        if (pg == "uuid") return TdsKind.Guid;
        return TdsKind.NVarChar;
    }

    /// <summary>Text form of a value for a $n parameter (sent untyped, cast in the SQL).</summary>
    public static string ToText(object v) => v switch
    {
        string s => s,
        bool b => b ? "1" : "0",
        DateTime d => d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture),
        byte[] bytes => "\\x" + Convert.ToHexString(bytes),
        IFormattable f => f.ToString(null, CultureInfo.InvariantCulture),
        _ => v.ToString()
    };
}
