// Stand-in for Microsoft SQL Server: runs procedural T-SQL (variables, IF/WHILE, cursors, TRY/CATCH,
// transactions, EXEC of procedures) statement by statement, and the schema statements (CREATE TABLE/PROC/...).
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.SqlServer.TransactSql.ScriptDom;
using Npgsql;

namespace SqlServerStandIn;

public sealed partial class Session
{
    /// <summary>Runs one statement. Where PostgreSQL refuses a CASE, ISNULL/COALESCE or UNION that mixes numbers or
    /// dates with text (SQL Server converts by type precedence), the conversion is learnt and the statement run again.</summary>
    public void Exec(TSqlStatement s, Frame f)
    {
        for (int attempt = 0; ; attempt++)
        {
            try { ExecOne(s, f); return; }
            catch (PostgresException pe) when (attempt < 12 && LearnFix(pe)) { }
            catch (Exception ex) when (tryDepth == 0 && Tds != null && capture == null && StatementLevel(ex)
                && s is not (BeginEndBlockStatement or IfStatement or WhileStatement or TryCatchStatement))
            {
                Error(ex);      // the statement ends, the batch goes on (outside TRY, as the server does)
                return;
            }
        }
    }

    int tryDepth;

    /// <summary>Declares, without a value, the variables that the statement declares and that are not declared yet.</summary>
    void DeclareOnly(TSqlStatement s, Frame f)
    {
        if (s == null) return;
        var found = new Declarations();
        s.Accept(found);
        foreach (var el in found.List)
            if (!f.Vars.ContainsKey(el.VariableName.Value)) DeclareVar(f, el.VariableName.Value, el.DataType);
    }

    sealed class Declarations : TSqlFragmentVisitor
    {
        public readonly List<DeclareVariableElement> List = new();
        public override void ExplicitVisit(DeclareVariableStatement node) { List.AddRange(node.Declarations); base.ExplicitVisit(node); }
    }

    /// <summary>Errors that end only the statement (constraints, divide by zero, truncation, RAISERROR);
    /// the others (conversion, unknown names, syntax) end the batch.</summary>
    static bool StatementLevel(Exception ex) => ex switch
    {
        SqlError se => se.StatementLevel,
        PostgresException pe => pe.SqlState is "23505" or "23503" or "23502" or "23514" or "22012" or "22001" or "22003",
        _ => false
    };

    void ExecOne(TSqlStatement s, Frame f)
    {
        switch (s)
        {
            case SelectStatement sel: ExecSelect(sel, f); break;
            case InsertStatement ins:
                {
                    var t = new Translator(this, f);
                    Count(NonQuery(t.Insert(ins.InsertSpecification, ex => ExecAsValues(ex, f, t)), t), 0xC3);
                    break;
                }
            case UpdateStatement up: { var t = new Translator(this, f); Count(NonQuery(t.Update(up.UpdateSpecification), t), 0xC5); break; }
            case DeleteStatement del: { var t = new Translator(this, f); Count(NonQuery(t.Delete(del.DeleteSpecification), t), 0xC4); break; }
            case DeclareVariableStatement d:
                foreach (var el in d.Declarations)
                {
                    var v = DeclareVar(f, el.VariableName.Value, el.DataType);
                    if (el.Value != null) Assign(v, el.Value, f);
                }
                break;
            case DeclareTableVariableStatement dt:
                {
                    string name = dt.Body.VariableName.Value;
                    var v = new Variable { Name = name, IsTable = true, TableName = name + "_" + f.Id, PgType = "table" };
                    var t = new Translator(this, f);
                    var cols = dt.Body.Definition.ColumnDefinitions.Select(c => t.ColumnDef(c, new Dictionary<string, string>())).ToList();
                    cols.AddRange(dt.Body.Definition.TableConstraints.Select(t.TableConstraint).Where(x => x != null));
                    NonQuery("CREATE TEMP TABLE " + Translator.Q(v.TableName) + " (" + string.Join(", ", cols) + ")", t);
                    f.Vars[name] = v; f.TableVars.Add(v.TableName);
                    break;
                }
            case SetVariableStatement sv:
                {
                    var v = f.Get(sv.Variable.Name);
                    if (sv.AssignmentKind == AssignmentKind.Equals) { Assign(v, sv.Expression, f); break; }
                    var op = sv.AssignmentKind switch
                    {
                        AssignmentKind.AddEquals => BinaryExpressionType.Add,
                        AssignmentKind.SubtractEquals => BinaryExpressionType.Subtract,
                        AssignmentKind.MultiplyEquals => BinaryExpressionType.Multiply,
                        _ => BinaryExpressionType.Divide
                    };
                    Assign(v, new BinaryExpression { FirstExpression = sv.Variable, SecondExpression = sv.Expression, BinaryExpressionType = op }, f);
                    break;
                }
            case PredicateSetStatement ps:
                // Of the SET options handled here, only NOCOUNT takes effect. Others such as
                // XACT_ABORT or ANSI_NULLS are accepted and ignored, whereas SQL Server applies
                // them; under XACT_ABORT ON, for instance, an error rolls back the whole
                // transaction.
                if (ps.Options.HasFlag(SetOptions.NoCount)) noCount = ps.IsOn;
                break;
            // These SET statements do nothing in this stub. SQL Server acts on them: SET ROWCOUNT
            // limits the rows a statement touches, and SET IDENTITY_INSERT ON allows explicit
            // values in an identity column.
            case SetCommandStatement: case SetTransactionIsolationLevelStatement: case SetRowCountStatement:
            case SetIdentityInsertStatement: case SetErrorLevelStatement: case SetStatisticsStatement:
                break;
            case IfStatement ifs:
                {
                    // A DECLARE is scoped to the batch, as on the server: the branch not taken declares its variables too.
                    bool then = EvalBool(ifs.Predicate, f);
                    DeclareOnly(then ? ifs.ElseStatement : ifs.ThenStatement, f);
                    if (then) Exec(ifs.ThenStatement, f);
                    else if (ifs.ElseStatement != null) Exec(ifs.ElseStatement, f);
                    break;
                }
            case WhileStatement w:
                while (EvalBool(w.Predicate, f))
                {
                    try { Exec(w.Statement, f); }
                    catch (BreakSignal) { break; }
                    catch (ContinueSignal) { }
                }
                break;
            case BreakStatement: throw new BreakSignal();
            case ContinueStatement: throw new ContinueSignal();
            case BeginEndBlockStatement b: foreach (var x in b.StatementList.Statements) Exec(x, f); break;
            case TryCatchStatement tc:
                {
                    Exception ex = null;
                    tryDepth++;
                    try { foreach (var x in tc.TryStatements.Statements) Exec(x, f); }
                    catch (Exception e) when (e is SqlError || e is PostgresException || e is TranslateException) { ex = e; }
                    finally { tryDepth--; }
                    if (ex == null) break;
                    f.ErrorMessage = ex is PostgresException pe ? MapPg(pe).Item2 : ex.Message;
                    f.ErrorNumber = ex is SqlError se ? se.Number : ex is PostgresException pe2 ? MapPg(pe2).Item1 : 50000;
                    LastError = f.ErrorNumber.Value;
                    foreach (var x in tc.CatchStatements.Statements) Exec(x, f);
                    break;
                }
            case ReturnStatement r:
                throw new ReturnSignal(r.Expression == null ? 0 : Convert.ToInt32(Eval(r.Expression, f, "integer") ?? 0));
            case ExecuteStatement ex: ExecExecute(ex.ExecuteSpecification, f, null); break;
            case BeginTransactionStatement: BeginTran(); break;
            case CommitTransactionStatement: CommitTran(); break;
            case RollbackTransactionStatement rb:
                {
                    string n = rb.Name?.Value;
                    if (n != null && TranCount > 0 && savepoints.Contains(n)) RollbackTo(n); else RollbackAll();
                    break;
                }
            case SaveTransactionStatement st: SaveTran(st.Name.Value); savepoints.Add(st.Name.Value); break;
            case PrintStatement p: Tds?.Message(false, 0, 1, 0, Convert.ToString(Eval(p.Expression, f, "text")) ?? ""); break;
            case RaiseErrorStatement re:
                {
                    string msg = Convert.ToString(Eval(re.FirstParameter, f)) ?? "";
                    var args = re.OptionalParameters.Select(a => Eval(a, f)).ToList();
                    int ai = 0;
                    // Each % placeholder becomes the plain text of the next argument, with flags,
                    // width and precision ignored, while SQL Server formats them (%5d pads, %x
                    // gives hex). A numeric first argument is used as the message text here, while
                    // SQL Server looks the number up among its stored messages.
                    msg = Regex.Replace(msg, @"%[-+ 0#]*\d*[sdiuxX]", m => ai < args.Count ? Convert.ToString(args[ai++]) : m.Value);
                    int sev = Convert.ToInt32(Eval(re.SecondParameter, f) ?? 16);
                    if (sev <= 10) { Tds?.Message(false, 50000, 1, (byte)sev, msg); break; }
                    throw new SqlError(50000, msg, (byte)sev) { StatementLevel = sev <= 18 };
                }
            case ThrowStatement th:
                // A THROW without arguments outside a CATCH block raises 50000 with empty text
                // here, where SQL Server rejects it. Error numbers below 50000 are also passed on,
                // which SQL Server refuses in THROW.
                if (th.ErrorNumber == null) throw new SqlError(f.ErrorNumber ?? 50000, f.ErrorMessage ?? "");
                throw new SqlError(Convert.ToInt32(Eval(th.ErrorNumber, f)), Convert.ToString(Eval(th.Message, f)));
            case UseStatement u: Use(u.DatabaseName.Value); break;
            case CreateDatabaseStatement cd:
                // An existing name gives no error here, while SQL Server raises error 1801.
                // Likewise, DROP DATABASE below always acts as IF EXISTS, where SQL Server reports
                // a missing database.
                NonQuery("CREATE SCHEMA IF NOT EXISTS " + Translator.Q(cd.DatabaseName.Value), null); break;
            case DropDatabaseStatement dd:
                foreach (var d in dd.Databases) NonQuery("DROP SCHEMA IF EXISTS " + Translator.Q(d.Value) + " CASCADE", null);
                break;
            case CreateTableStatement ct: CreateTable(ct, f); break;
            case AlterTableAddTableElementStatement at:
                {
                    var t = new Translator(this, f);
                    string table = t.Table(at.SchemaObjectName);
                    var parts = at.Definition.ColumnDefinitions.Select(c => "ADD COLUMN IF NOT EXISTS " + t.ColumnDef(c, ColumnNames)).ToList();
                    parts.AddRange(at.Definition.TableConstraints.Select(t.TableConstraint).Where(x => x != null).Select(x => "ADD " + x));
                    if (parts.Count > 0) NonQuery("ALTER TABLE " + table + " " + string.Join(", ", parts), t);
                    if (TableColumns.TryGetValue(TableKey(at.SchemaObjectName), out var known))
                        TableColumns[TableKey(at.SchemaObjectName)] = known.Concat(at.Definition.ColumnDefinitions.Select(c => c.ColumnIdentifier.Value)
                            .Where(c => !known.Contains(c, StringComparer.OrdinalIgnoreCase))).ToList();
                    DomainsChanged();
                    break;
                }
            // CHECK/NOCHECK CONSTRAINT and ALTER TABLE ... SET are ignored here; SQL Server
            // enables or disables the constraints and applies the option.
            case AlterTableConstraintModificationStatement: case AlterTableSetStatement: break;
            case AlterTableAlterColumnStatement ac:
                {
                    var t = new Translator(this, f);
                    string col = Translator.Q(ac.ColumnIdentifier.Value);
                    var parts = new List<string>();
                    // Only the data type changes; a NULL or NOT NULL in the ALTER COLUMN is
                    // ignored, whereas SQL Server applies it.
                    if (ac.DataType != null)
                    {
                        string pg = Types.PgType(ac.DataType, true);
                        parts.Add("ALTER COLUMN " + col + " TYPE " + pg + " USING CAST(CAST(" + col + " AS text) AS " + pg + ")");
                    }
                    if (parts.Count > 0) NonQuery("ALTER TABLE " + t.Table(ac.SchemaObjectName) + " " + string.Join(", ", parts), t);
                    DomainsChanged();
                    break;
                }
            case AlterTableDropTableElementStatement adrop:
                {
                    var t = new Translator(this, f);
                    // DROP CONSTRAINT elements are skipped, though SQL Server removes them.
                    // Columns are dropped with IF EXISTS, so a missing column gives no error here,
                    // unlike SQL Server.
                    foreach (var el in adrop.AlterTableDropTableElements.Where(e => e.TableElementType == TableElementType.Column))
                    {
                        NonQuery("ALTER TABLE " + t.Table(adrop.SchemaObjectName) + " DROP COLUMN IF EXISTS " + Translator.Q(el.Name.Value), t);
                        if (TableColumns.TryGetValue(TableKey(adrop.SchemaObjectName), out var known))
                            TableColumns[TableKey(adrop.SchemaObjectName)] = known.Where(c => !c.Equals(el.Name.Value, StringComparison.OrdinalIgnoreCase)).ToList();
                    }
                    DomainsChanged();
                    break;
                }
            case CreateIndexStatement ci:
                {
                    var t = new Translator(this, f);
                    // The index name, ASC/DESC order, INCLUDE columns, filter and CLUSTERED option
                    // are not passed on. SQL Server keeps them, and DROP INDEX refers to the name.
                    NonQuery("CREATE " + (ci.Unique ? "UNIQUE " : "") + "INDEX ON " + t.Table(ci.OnName) + " (" +
                        string.Join(", ", ci.Columns.Select(c => Translator.Q(c.Column.MultiPartIdentifier.Identifiers.Last().Value))) + ")", t);
                    break;
                }
            case TruncateTableStatement tt: { var t = new Translator(this, f); NonQuery("TRUNCATE TABLE " + t.Table(tt.TableName), t); break; }
            case DropTableStatement dtb:
                foreach (var o in dtb.Objects) { var t = new Translator(this, f); NonQuery("DROP TABLE " + (dtb.IsIfExists ? "IF EXISTS " : "") + t.Table(o), t); TableColumns.TryRemove(TableKey(o), out _); }
                DomainsChanged();
                break;
            case DropViewStatement dv:
                foreach (var o in dv.Objects) { var t = new Translator(this, f); NonQuery("DROP VIEW " + (dv.IsIfExists ? "IF EXISTS " : "") + t.Table(o), t); TableColumns.TryRemove(TableKey(o), out _); }
                break;
            case DropProcedureStatement dp:
                foreach (var o in dp.Objects)
                {
                    string db = (o.DatabaseIdentifier?.Value ?? Db).ToLowerInvariant(), name = o.BaseIdentifier.Value.ToLowerInvariant();
                    if (!Procs.TryRemove(db + "." + name, out _) && !dp.IsIfExists) throw new SqlError(3701, $"Cannot drop the procedure '{o.BaseIdentifier.Value}', because it does not exist.", 11);
                    using var c = new NpgsqlCommand("DELETE FROM public.__procs WHERE db = $1 AND name = $2", Pg, tx);
                    c.Parameters.Add(new NpgsqlParameter { Value = db }); c.Parameters.Add(new NpgsqlParameter { Value = name });
                    c.ExecuteNonQuery();
                }
                break;
            case DropFunctionStatement df:
                foreach (var o in df.Objects)
                    NonQuery("DROP FUNCTION " + (df.IsIfExists ? "IF EXISTS " : "") + new Translator(this, f).Table(o), null);
                break;
            case ProcedureStatementBody pb when pb is CreateProcedureStatement || pb is AlterProcedureStatement || pb is CreateOrAlterProcedureStatement:
                StoreProc(pb, ScriptText(pb));
                break;
            case FunctionStatementBody fb: CreateFunction(fb, f); break;
            case ViewStatementBody vb: CreateView(vb, f); break;
            case DeclareCursorStatement dc:
                // Redeclaring an existing cursor name replaces it here, while SQL Server raises an
                // error. Options such as FORWARD_ONLY are not kept, so every fetch direction is
                // accepted below.
                cursors[dc.Name.Value] = new Cursor { Name = dc.Name.Value, Select = dc.CursorDefinition.Select };
                break;
            case OpenCursorStatement oc:
                {
                    var c = GetCursor(oc.Cursor.Name.Value);
                    var t = new Translator(this, f);
                    // All rows are copied at OPEN, so FETCH does not see later table changes, as
                    // with a STATIC cursor, while SQL Server's default cursor is dynamic.
                    // Reopening an open cursor reruns the query here, where SQL Server reports
                    // that it is already open.
                    c.Rows = Query(t.Query(c.Select.QueryExpression, null), t, null).Rows; c.Pos = -1;
                    break;
                }
            case FetchCursorStatement fc:
                {
                    var c = GetCursor(fc.Cursor.Name.Value);
                    if (c.Rows == null) throw new SqlError(16917, "Cursor is not open.");
                    var kind = fc.FetchType?.Orientation ?? FetchOrientation.Next;
                    c.Pos = kind switch
                    {
                        FetchOrientation.First => 0,
                        FetchOrientation.Last => c.Rows.Count - 1,
                        FetchOrientation.Prior => c.Pos - 1,
                        FetchOrientation.Absolute => Convert.ToInt32(Eval(fc.FetchType.RowOffset, f)) - 1,
                        FetchOrientation.Relative => c.Pos + Convert.ToInt32(Eval(fc.FetchType.RowOffset, f)),
                        _ => c.Pos + 1
                    };
                    if (c.Pos < 0 || c.Pos >= c.Rows.Count) { FetchStatus = -1; c.Pos = Math.Clamp(c.Pos, -1, c.Rows.Count); break; }
                    FetchStatus = 0;
                    var row = c.Rows[c.Pos];
                    for (int i = 0; i < fc.IntoVariables.Count; i++)
                    {
                        var v = f.Get(fc.IntoVariables[i].Name);
                        v.Value = ConvertTo(v, row[i]);
                    }
                    break;
                }
            // CLOSE of an unopened cursor, and DEALLOCATE of an unknown name on the next line,
            // pass silently here; SQL Server raises errors for both.
            case CloseCursorStatement cc: GetCursor(cc.Cursor.Name.Value).Rows = null; break;
            case DeallocateCursorStatement dcc: cursors.Remove(dcc.Cursor.Name.Value); break;
            default:
                throw new SqlError(40000, "Instrucción T-SQL no soportada por el sustituto: " + s.GetType().Name);
        }
    }

    readonly HashSet<string> savepoints = new(StringComparer.OrdinalIgnoreCase);

    Cursor GetCursor(string name) =>
        cursors.TryGetValue(name, out var c) ? c : throw new SqlError(16916, $"A cursor with the name '{name}' does not exist.");

    static string ScriptText(TSqlFragment fr)
    {
        var sb = new StringBuilder();
        for (int i = fr.FirstTokenIndex; i <= fr.LastTokenIndex; i++) sb.Append(fr.ScriptTokenStream[i].Text);
        return sb.ToString();
    }

    void ExecSelect(SelectStatement sel, Frame f)
    {
        var t = new Translator(this, f);
        var names = new List<string>();
        string sql = t.Query(sel.QueryExpression, names);
        // A UNION with no ORDER BY comes back as SQL Server's distinct sort gives it: ordered by its columns.
        if (sel.QueryExpression is BinaryQueryExpression u && u.BinaryQueryExpressionType == BinaryQueryExpressionType.Union && !u.All && u.OrderByClause == null)
            sql += " ORDER BY " + string.Join(", ", Enumerable.Range(1, names.Count));
        if (sel.WithCtesAndXmlNamespaces != null)
        {
            var ctes = sel.WithCtesAndXmlNamespaces.CommonTableExpressions.Select(c =>
                Translator.Q(c.ExpressionName.Value) + (c.Columns.Count > 0 ? "(" + string.Join(", ", c.Columns.Select(x => Translator.Q(x.Value))) + ")" : "")
                + " AS (" + t.Query(c.QueryExpression, null) + ")");
            sql = "WITH RECURSIVE " + string.Join(", ", ctes) + " " + sql;
        }
        if (t.Assignments != null)
        {
            var rs = Query(sql, t, null);
            RowCount = rs.Rows.Count;
            if (rs.Rows.Count == 0) return;
            var last = rs.Rows[^1];
            for (int i = 0; i < t.Assignments.Count; i++)
            {
                var a = t.Assignments[i];
                var v = f.Get(a.Variable.Name);
                object val = last[i];
                if (a.AssignmentKind != AssignmentKind.Equals && v.Value != null && val != null)
                {
                    var tt = new Translator(this, f);
                    string op = a.AssignmentKind == AssignmentKind.AddEquals ? " + " : a.AssignmentKind == AssignmentKind.SubtractEquals ? " - " : a.AssignmentKind == AssignmentKind.MultiplyEquals ? " * " : " / ";
                    string x = tt.Var(v.Name) + op + tt.Value(val, v.PgType);
                    val = Query("SELECT CAST(" + x + " AS " + v.PgType + ")", tt, null).Rows[0][0];
                }
                v.Value = ConvertTo(v, val);
            }
            return;
        }
        if (sel.Into != null)
        {
            string target = t.Table(sel.Into);
            bool temp = sel.Into.BaseIdentifier.Value.StartsWith("#");
            Count(NonQuery("CREATE " + (temp ? "TEMP " : "") + "TABLE " + target + " AS " + sql, t), 0xC3);
            if (!temp) DomainsChanged();
            if (temp && procDepth > 0) f.TableVars.Add(sel.Into.BaseIdentifier.Value);
            return;
        }
        Send(Query(sql, t, names));
    }

    /// <summary>INSERT ... EXEC: runs the procedure, keeps its first result set and gives it as a VALUES list.</summary>
    string ExecAsValues(ExecuteInsertSource ex, Frame f, Translator t)
    {
        var saved = Tds; Tds = null;
        ResultSet captured = null;
        capture = rs => captured ??= rs;
        try { ExecExecute(ex.Execute, f, null); }
        finally { Tds = saved; capture = null; }
        // Only the procedure's first result set is inserted; SQL Server inserts the rows of every
        // result set.
        if (captured == null || captured.Rows.Count == 0) return "SELECT * FROM (VALUES (NULL)) AS v WHERE false";
        var sb = new StringBuilder("VALUES ");
        sb.Append(string.Join(", ", captured.Rows.Select(r => "(" + string.Join(", ", r.Select((v, i) =>
            t.Value(v, Types.PgOfKind(captured.Cols[i].Kind, 0, 0)))) + ")")));
        return sb.ToString();
    }

    Action<ResultSet> capture;

    // ================= EXEC =================
    void ExecExecute(ExecuteSpecification spec, Frame f, object unused)
    {
        if (spec.ExecutableEntity is ExecutableStringList sl)
        {
            string sql = string.Concat(sl.Strings.Select(x => Convert.ToString(Eval(x, f)) ?? ""));
            var inner = new Frame();
            try
            {
                var script = (TSqlScript)Parse(sql);
                foreach (var b in script.Batches) foreach (var st in b.Statements) Exec(st, inner);
            }
            catch (ReturnSignal) { }
            finally { EndFrame(inner); }
            return;
        }
        var pr = (ExecutableProcedureReference)spec.ExecutableEntity;
        SchemaObjectName name = pr.ProcedureReference?.ProcedureReference?.Name;
        string procName = name != null ? name.BaseIdentifier.Value : Convert.ToString(f.Get(pr.ProcedureReference.ProcedureVariable.Name).Value);
        string db = name?.DatabaseIdentifier?.Value;
        var args = new List<RpcParam>();
        var outs = new List<(RpcParam p, Variable v)>();
        foreach (var ep in pr.Parameters)
        {
            var p = new RpcParam { Name = ep.Variable?.Name ?? "", Output = ep.IsOutput };
            if (ep.ParameterValue is DefaultLiteral) continue;
            if (ep.ParameterValue is ColumnReferenceExpression cr && cr.MultiPartIdentifier.Count == 1)
                p.Value = cr.MultiPartIdentifier.Identifiers[0].Value;      // EXEC p @x = palabra
            else if (ep.ParameterValue is IdentifierLiteral il) p.Value = il.Value;
            else if (ep.ParameterValue is VariableReference vr)
            {
                var v = f.Get(vr.Name); p.Value = v.Value; p.Kind = v.Kind; p.Precision = v.Precision; p.Scale = v.Scale;
                if (ep.IsOutput) outs.Add((p, v));
            }
            else
            {
                p.Value = Eval(ep.ParameterValue, f);
                p.Kind = p.Value switch { int => TdsKind.Int, long => TdsKind.BigInt, decimal => TdsKind.Decimal, double => TdsKind.Float, DateTime => TdsKind.DateTime, bool => TdsKind.Bit, short => TdsKind.SmallInt, _ => TdsKind.NVarChar };
            }
            args.Add(p);
        }
        int ret = 0;
        if (procName.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase)) ExecuteSql(args, f);
        else ret = CallProc(db, procName, args, f);
        foreach (var (p, v) in outs) v.Value = ConvertTo(v, p.Value);
        if (spec.Variable != null) f.Get(spec.Variable.Name).Value = ret;
    }

    /// <summary>EXEC sp_executesql @sql, N'@a int, @b varchar(10) OUTPUT', @a = 1, @b = @x OUTPUT from T-SQL.</summary>
    void ExecuteSql(List<RpcParam> args, Frame caller)
    {
        var inner = new Frame();
        if (args.Count > 1 && args[1].Value is string decl && decl.Trim().Length > 0)
        {
            var script = (TSqlScript)Parse("DECLARE " + Regex.Replace(decl, @"\s+(OUTPUT|OUT)\b", "", RegexOptions.IgnoreCase));
            int pos = 2;
            foreach (DeclareVariableElement el in ((DeclareVariableStatement)script.Batches[0].Statements[0]).Declarations)
            {
                var v = DeclareVar(inner, el.VariableName.Value, el.DataType);
                var arg = args.Skip(2).FirstOrDefault(a => a.Name.Equals(v.Name, StringComparison.OrdinalIgnoreCase)) ?? (pos < args.Count && args[pos].Name == "" ? args[pos] : null);
                pos++;
                if (arg != null) v.Value = ConvertTo(v, arg.Value);
            }
        }
        try
        {
            var script = (TSqlScript)Parse(Convert.ToString(args[0].Value) ?? "");
            foreach (var b in script.Batches) foreach (var st in b.Statements) Exec(st, inner);
        }
        catch (ReturnSignal) { }
        finally { EndFrame(inner); }
        foreach (var a in args.Skip(2).Where(a => a.Output && inner.Vars.ContainsKey(a.Name))) a.Value = inner.Vars[a.Name].Value;
    }

    StoredProc FindProc(string db, string name)
    {
        string key = (db ?? Db).ToLowerInvariant() + "." + name.ToLowerInvariant();
        if (Procs.TryGetValue(key, out var p)) return p;
        // Any unqualified name falls back to master here; SQL Server does this only for names
        // beginning with sp_.
        if (db == null && Procs.TryGetValue("master." + name.ToLowerInvariant(), out p)) return p;
        throw new SqlError(2812, $"Could not find stored procedure '{name}'.");
    }

    /// <summary>Runs a stored procedure; output parameters get their values back in args.</summary>
    public int CallProc(string db, string name, List<RpcParam> args, Frame caller)
    {
        var proc = FindProc(db, name);
        var f = new Frame();
        var outMap = new List<(RpcParam arg, Variable v)>();
        int pos = 0;
        foreach (var prm in proc.Body.Parameters)
        {
            string pname = prm.VariableName.Value;
            var v = DeclareVar(f, pname, prm.DataType);
            RpcParam arg = args.FirstOrDefault(a => a.Name.Equals(pname, StringComparison.OrdinalIgnoreCase));
            if (arg == null && pos < args.Count && args[pos].Name == "") arg = args[pos];
            pos++;
            // An unsupplied OUTPUT parameter with no default is left NULL here, while SQL Server
            // raises error 201 for it.
            if (arg != null)
            {
                v.Value = ConvertTo(v, arg.Value);
                if (arg.Output) outMap.Add((arg, v));
            }
            else if (prm.Value != null) Assign(v, prm.Value, f);
            else if (prm.Modifier != ParameterModifier.Output)
                throw new SqlError(201, $"Procedure or function '{name}' expects parameter '{pname}', which was not supplied.");
        }
        string savedDb = Db;
        bool switched = !proc.Db.Equals(Db, StringComparison.OrdinalIgnoreCase);
        if (switched) Use(proc.Db, false);
        bool savedNoCount = noCount;
        procDepth++;
        int ret = 0;
        try
        {
            foreach (var s in proc.Body.StatementList?.Statements ?? (IList<TSqlStatement>)Array.Empty<TSqlStatement>()) Exec(s, f);
        }
        catch (ReturnSignal r) { ret = r.Value; }
        finally
        {
            procDepth--; noCount = savedNoCount;
            EndFrame(f);
            if (switched) { try { Use(savedDb, false); } catch { } }
        }
        foreach (var (arg, v) in outMap)
        {
            arg.Value = v.Value;
            if (arg.Kind == TdsKind.NVarChar && v.Kind != TdsKind.NVarChar && arg.Value != null) arg.Value = Types.ToText(arg.Value);
        }
        return ret;
    }

    void StoreProc(ProcedureStatementBody pb, string text)
    {
        var n = pb.ProcedureReference.Name;
        string db = (n.DatabaseIdentifier?.Value ?? Db).ToLowerInvariant(), name = n.BaseIdentifier.Value.ToLowerInvariant();
        // Only procedures are checked, and ALTER PROCEDURE on a missing procedure creates it. SQL
        // Server also raises 2714 when a table or view has the name, and fails that ALTER.
        if (pb is CreateProcedureStatement && Procs.ContainsKey(db + "." + name))
            throw new SqlError(2714, $"There is already an object named '{n.BaseIdentifier.Value}' in the database.");
        Procs[db + "." + name] = new StoredProc { Db = db, Name = name, Text = text, Body = pb };
        using var c = new NpgsqlCommand("INSERT INTO public.__procs(db, name, body) VALUES ($1, $2, $3) ON CONFLICT (db, name) DO UPDATE SET body = EXCLUDED.body", Pg, tx);
        c.Parameters.Add(new NpgsqlParameter { Value = db }); c.Parameters.Add(new NpgsqlParameter { Value = name }); c.Parameters.Add(new NpgsqlParameter { Value = text });
        c.ExecuteNonQuery();
    }

    /// <summary>Loads the procedures kept in PostgreSQL (a restart with the same database keeps them).</summary>
    public void LoadStoredProcs()
    {
        var list = new List<(string db, string text)>();
        using (var c = new NpgsqlCommand("SELECT db, body FROM public.__procs", Pg))
        using (var r = c.ExecuteReader()) while (r.Read()) list.Add((r.GetString(0), r.GetString(1)));
        foreach (var (db, text) in list)
        {
            try
            {
                var script = (TSqlScript)Parse(text);
                var pb = (ProcedureStatementBody)script.Batches[0].Statements[0];
                var n = pb.ProcedureReference.Name;
                Procs[db + "." + n.BaseIdentifier.Value.ToLowerInvariant()] = new StoredProc { Db = db, Name = n.BaseIdentifier.Value.ToLowerInvariant(), Text = text, Body = pb };
            }
            catch (Exception ex) { Console.Error.WriteLine("procedure in " + db + ": " + ex.Message); }
        }
    }

    /// <summary>RPC request: a stored procedure by name, or sp_executesql with typed parameters.</summary>
    public void Rpc(byte[] data)
    {
        var r = new TdsReader(data);
        r.SkipAllHeaders();
        while (!r.Eof)
        {
            ushort nameLen = r.UShort();
            string name;
            // Of the TDS procedure ids, only 10 (sp_executesql) is recognised here. Others, such
            // as sp_prepare or sp_execute, end in error 2812, where SQL Server runs them.
            if (nameLen == 0xFFFF) { ushort id = r.UShort(); name = id == 10 ? "sp_executesql" : "#" + id; }
            else name = r.Unicode(nameLen);
            r.UShort();     // option flags
            var ps = new List<RpcParam>();
            while (!r.Eof)
            {
                byte peek = data[r.Pos];
                if (peek == 0x80 || peek == 0xFF || peek == 0xFE) { r.Pos++; break; }
                var p = new RpcParam { Name = r.BVarChar() };
                byte status = r.Byte();
                p.Output = (status & 1) != 0;
                r.TypeAndValue(p);
                ps.Add(p);
            }
            RunRpc(name, ps);
        }
    }

    void RunRpc(string name, List<RpcParam> ps)
    {
        int ret = 0;
        bool failed = false;
        var frame = new Frame();
        procDepth++;
        try
        {
            string bare = name.Split('.').Last().Trim('[', ']');
            if (bare.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase))
            {
                string sql = Convert.ToString(ps[0].Value) ?? "";
                CurrentSql = sql;
                foreach (var p in ps.Skip(2))
                {
                    var v = frame.Declare(p.Name, Types.PgOfKind(p.Kind, p.Precision, p.Scale), p.Kind);
                    if (p.Kind == TdsKind.Bit) v.PgType = "smallint";
                    v.Precision = p.Precision; v.Scale = p.Scale; v.Value = p.Value;
                }
                try
                {
                    var script = (TSqlScript)Parse(sql);
                    foreach (var b in script.Batches) foreach (var s in b.Statements) Exec(s, frame);
                }
                catch (ReturnSignal rs) { ret = rs.Value; }
                foreach (var p in ps.Skip(2).Where(p => p.Output)) p.Value = frame.Vars[p.Name].Value;
            }
            else
            {
                var parts = name.Split('.').Select(x => x.Trim('[', ']')).ToArray();
                string db = parts.Length >= 3 ? parts[^3] : null;
                CurrentSql = "EXEC " + name;
                procDepth--;
                try { ret = CallProc(db, parts[^1], ps, frame); } finally { procDepth++; }
            }
        }
        catch (Exception ex) { failed = true; Error(ex); }
        finally { procDepth--; EndFrame(frame); }
        Tds.ReturnStatus(ret);
        int ord = 0;
        foreach (var p in ps)
        {
            if (p.Output) Tds.ReturnValue(ord, p);
            ord++;
        }
        Tds.Done(0xFE, (ushort)(failed ? TdsStream.DoneError : 0), 0, 0);
    }

    // ================= schema =================
    void CreateTable(CreateTableStatement ct, Frame f)
    {
        var t = new Translator(this, f);
        string table = t.Table(ct.SchemaObjectName);
        var cols = ct.Definition.ColumnDefinitions.Select(c => t.ColumnDef(c, ColumnNames)).ToList();
        cols.AddRange(ct.Definition.TableConstraints.Select(t.TableConstraint).Where(x => x != null));
        bool temp = ct.SchemaObjectName.BaseIdentifier.Value.StartsWith("#");
        NonQuery("CREATE " + (temp ? "TEMP " : "") + "TABLE " + table + " (" + string.Join(", ", cols) + ")", t);
        TableColumns[TableKey(ct.SchemaObjectName)] = ct.Definition.ColumnDefinitions.Select(c => c.ColumnIdentifier.Value).ToList();
        if (temp && procDepth > 0) f.TableVars.Add(ct.SchemaObjectName.BaseIdentifier.Value);   // dropped when the procedure ends
        DomainsChanged();
    }

    void CreateView(ViewStatementBody vb, Frame f)
    {
        var t = new Translator(this, f);
        string name = t.Table(vb.SchemaObjectName);
        var names = new List<string>();
        string q = t.Query(vb.SelectStatement.QueryExpression, names);
        string cols = vb.Columns.Count > 0 ? " (" + string.Join(", ", vb.Columns.Select(c => Translator.Q(c.Value))) + ")" : "";
        if (vb is not CreateViewStatement) NonQuery("DROP VIEW IF EXISTS " + name, null);
        NonQuery("CREATE VIEW " + name + cols + " AS " + q, t);
        if (vb.Columns.Count > 0) TableColumns[TableKey(vb.SchemaObjectName)] = vb.Columns.Select(c => c.Value).ToList();
        else if (!names.Contains("*") && names.All(x => x.Length > 0)) TableColumns[TableKey(vb.SchemaObjectName)] = names;
        else TableColumns.TryRemove(TableKey(vb.SchemaObjectName), out _);
    }

    /// <summary>CREATE FUNCTION: a scalar function whose body is RETURN expr (after DECLARE/SET of locals that are
    /// inlined), or an inline table function, becomes a PostgreSQL SQL function.</summary>
    void CreateFunction(FunctionStatementBody fb, Frame outer)
    {
        var f = new Frame();
        var name = fb.Name;
        string fname = (name.DatabaseIdentifier != null ? Translator.Q(name.DatabaseIdentifier.Value) : Translator.Q(Db)) + "." + Translator.Q(name.BaseIdentifier.Value);
        var args = new List<string>();
        int i = 1;
        var paramText = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
        foreach (var p in fb.Parameters)
        {
            string pg = Types.PgType(p.DataType, false);
            if (pg == "boolean") pg = "smallint";
            args.Add(pg);
            paramText[p.VariableName.Value] = "$" + i++;
        }
        var t = new FunctionTranslator(this, f, paramText);
        string body, returns, language = "sql";
        // A multi-statement table function, which SQL Server supports, raises error 40000 below.
        if (fb.ReturnType is SelectFunctionReturnType sr)
        {
            var names = new List<string>();
            body = t.Tr.Query(sr.SelectStatement.QueryExpression, names);
            returns = "TABLE(" + string.Join(", ", InferColumns(body, t, args)) + ")";
        }
        else if (fb.ReturnType is ScalarFunctionReturnType sc)
        {
            returns = Types.PgType(sc.DataType, false);
            try { body = t.ScalarBody(fb.StatementList.Statements, returns); }
            catch (SqlError)
            {
                t = new FunctionTranslator(this, f, paramText);
                body = t.Plpgsql(fb.StatementList.Statements);
                language = "plpgsql";
            }
        }
        else throw new SqlError(40000, "Función de tabla con varias instrucciones no soportada por el sustituto");
        if (fb is not CreateFunctionStatement) NonQuery("DROP FUNCTION IF EXISTS " + fname + "(" + string.Join(", ", args) + ")", null);
        try
        {
            NonQuery("CREATE OR REPLACE FUNCTION " + fname + "(" + string.Join(", ", args) + ") RETURNS " + returns + " LANGUAGE " + language + " STABLE SET search_path TO "
            + (name.DatabaseIdentifier != null ? Translator.Q(name.DatabaseIdentifier.Value) : Translator.Q(Db)) + ", public AS $fn$ " + body + " $fn$", null);
        }
        catch (PostgresException) { lastTranslator = t.Tr; throw; }     // a type error in the body is learnt from its marks
    }

    List<string> InferColumns(string query, FunctionTranslator t, List<string> args)
    {
        string probe = Regex.Replace(query, @"\$(\d+)", m => "CAST(NULL AS " + args[int.Parse(m.Groups[1].Value) - 1] + ")");
        using var c = new NpgsqlCommand("SELECT * FROM (" + probe + ") AS q LIMIT 0", Pg, tx);
        using var r = c.ExecuteReader();
        var cols = new List<string>();
        for (int k = 0; k < r.FieldCount; k++) cols.Add(Translator.Q(r.GetName(k)) + " " + r.GetDataTypeName(k));
        return cols;
    }
}

/// <summary>Translates a scalar T-SQL function body to one SQL expression: local variables are substituted.</summary>
sealed class FunctionTranslator
{
    public readonly Translator Tr;
    readonly Dictionary<string, string> subst;
    public FunctionTranslator(Session s, Frame f, Dictionary<string, string> parameters)
    {
        subst = new(parameters, StringComparer.OrdinalIgnoreCase);
        Tr = new Translator(s, f) { Substitute = subst };
    }

    public string ScalarBody(IList<TSqlStatement> stmts, string returns)
    {
        string result = null;
        foreach (var s in Flatten(stmts))
        {
            switch (s)
            {
                case DeclareVariableStatement d:
                    foreach (var el in d.Declarations)
                        subst[el.VariableName.Value] = el.Value != null ? "(" + Tr.Expr(el.Value) + ")" : "CAST(NULL AS " + Types.PgType(el.DataType, false) + ")";
                    break;
                case SetVariableStatement sv: subst[sv.Variable.Name] = "(" + Tr.Expr(sv.Expression) + ")"; break;
                case SelectStatement sel when sel.QueryExpression is QuerySpecification qs && qs.SelectElements.All(e => e is SelectSetVariable):
                    foreach (SelectSetVariable e in qs.SelectElements)
                    {
                        var one = new QuerySpecification { FromClause = qs.FromClause, WhereClause = qs.WhereClause, GroupByClause = qs.GroupByClause, HavingClause = qs.HavingClause, OrderByClause = qs.OrderByClause, TopRowFilter = qs.TopRowFilter };
                        one.SelectElements.Add(new SelectScalarExpression { Expression = e.Expression });
                        subst[e.Variable.Name] = "(" + Tr.Query(one, null) + ")";
                    }
                    break;
                case ReturnStatement r: result ??= Tr.Expr(r.Expression); break;
                default: throw new SqlError(40000, "Función escalar: instrucción no soportada por el sustituto: " + s.GetType().Name);
            }
        }
        return "SELECT CAST(" + (result ?? "NULL") + " AS " + returns + ")";
    }

    /// <summary>A procedural scalar function body as PL/pgSQL (DECLARE, SET, SELECT @v =, IF, WHILE, RETURN).</summary>
    public string Plpgsql(IList<TSqlStatement> stmts)
    {
        var decls = new StringBuilder();
        var body = new StringBuilder();
        Walk(stmts, decls, body);
        return "DECLARE " + decls + " BEGIN " + body + " RETURN NULL; END";
    }

    void Walk(IEnumerable<TSqlStatement> stmts, StringBuilder decls, StringBuilder body)
    {
        foreach (var s in stmts)
        {
            switch (s)
            {
                case DeclareVariableStatement d:
                    foreach (var el in d.Declarations)
                    {
                        string local = "\"v_" + el.VariableName.Value.TrimStart('@').ToLowerInvariant() + "\"";
                        string pg = Types.PgType(el.DataType, false);
                        if (pg == "boolean") pg = "smallint";
                        decls.Append(local).Append(' ').Append(pg).Append("; ");
                        subst[el.VariableName.Value] = local;
                        if (el.Value != null) body.Append(local).Append(" := ").Append(Tr.Expr(el.Value)).Append("; ");
                    }
                    break;
                case SetVariableStatement sv:
                    {
                        string local = Tr.Var(sv.Variable.Name);
                        string val = Tr.Expr(sv.Expression);
                        string op = sv.AssignmentKind switch { AssignmentKind.AddEquals => " + ", AssignmentKind.SubtractEquals => " - ", AssignmentKind.MultiplyEquals => " * ", AssignmentKind.DivideEquals => " / ", _ => null };
                        body.Append(local).Append(" := ").Append(op != null ? local + op + "(" + val + ")" : val).Append("; ");
                        break;
                    }
                case SelectStatement sel when sel.QueryExpression is QuerySpecification qs && qs.SelectElements.All(e => e is SelectSetVariable):
                    {
                        var one = new QuerySpecification { FromClause = qs.FromClause, WhereClause = qs.WhereClause, GroupByClause = qs.GroupByClause, HavingClause = qs.HavingClause, OrderByClause = qs.OrderByClause, TopRowFilter = qs.TopRowFilter };
                        foreach (SelectSetVariable e in qs.SelectElements) one.SelectElements.Add(new SelectScalarExpression { Expression = e.Expression });
                        string q = Tr.Query(one, null);
                        var targets = qs.SelectElements.Cast<SelectSetVariable>().Select(e => Tr.Var(e.Variable.Name));
                        body.Append("SELECT * INTO ").Append(string.Join(", ", targets)).Append(" FROM (").Append(q).Append(") AS q; ");
                        break;
                    }
                case IfStatement i:
                    body.Append("IF ").Append(Tr.Pred(i.Predicate)).Append(" THEN ");
                    Walk(new[] { i.ThenStatement }, decls, body);
                    if (i.ElseStatement != null) { body.Append(" ELSE "); Walk(new[] { i.ElseStatement }, decls, body); }
                    body.Append(" END IF; ");
                    break;
                case WhileStatement w:
                    body.Append("WHILE ").Append(Tr.Pred(w.Predicate)).Append(" LOOP ");
                    Walk(new[] { w.Statement }, decls, body);
                    body.Append(" END LOOP; ");
                    break;
                case BeginEndBlockStatement b: Walk(b.StatementList.Statements, decls, body); break;
                case BreakStatement: body.Append("EXIT; "); break;
                case ContinueStatement: body.Append("CONTINUE; "); break;
                case ReturnStatement r: body.Append("RETURN ").Append(r.Expression != null ? Tr.Expr(r.Expression) : "NULL").Append("; "); break;
                case PredicateSetStatement: break;
                default: throw new SqlError(40000, "Función escalar: instrucción no soportada por el sustituto: " + s.GetType().Name);
            }
        }
    }

    static IEnumerable<TSqlStatement> Flatten(IList<TSqlStatement> stmts)
    {
        foreach (var s in stmts)
            if (s is BeginEndBlockStatement b) foreach (var x in Flatten(b.StatementList.Statements)) yield return x;
            else yield return s;
    }
}
