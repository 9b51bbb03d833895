// Stand-in for the Stimulsoft report engine (Stimulsoft.Report.Dictionary): databases, SQL data sources
// (filled through System.Data.SqlClient), columns, parameters, variables and the aggregate functions
// the generated report code calls.
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;

namespace Stimulsoft.Report.Dictionary
{
    public class StiDictionary
    {
        public StiDatabaseCollection Databases { get; } = new StiDatabaseCollection();
        public StiDataSourcesCollection DataSources { get; } = new StiDataSourcesCollection();
        public StiVariablesCollection Variables { get; } = new StiVariablesCollection();
    }

    public abstract class StiDatabase
    {
        public string Name { get; set; }
        public string Alias { get; set; }
    }

    public class StiSqlDatabase : StiDatabase
    {
        public string ConnectionString { get; set; }

        public StiSqlDatabase() { }

        /// <summary>
        /// promptUserNameAndPassword is ignored in this stub, while Stimulsoft keeps it on the
        /// database as PromptUserNameAndPassword.
        /// </summary>
        public StiSqlDatabase(string name, string alias, string connectionString, bool promptUserNameAndPassword)
        {
            Name = name; Alias = alias; ConnectionString = connectionString;
        }
    }

    public class StiDatabaseCollection : List<StiDatabase>
    {
        public StiDatabase this[string name]
        {
            get
            {
                foreach (var d in this)
                    if (d.Name == name) return d;
                return null;
            }
        }
    }

    public class StiDataColumn
    {
        public string Name { get; set; }
        public string NameInSource { get; set; }
        public string Alias { get; set; }
        public Type Type { get; set; } = typeof(object);

        public StiDataColumn() { }

        public StiDataColumn(string nameInSource, string name, string alias, Type type)
        {
            NameInSource = nameInSource; Name = name; Alias = alias; Type = type;
        }

    }

    public class StiDataColumnsCollection : List<StiDataColumn>
    {
        public new void AddRange(IEnumerable<StiDataColumn> columnas)
        {
            base.AddRange(columnas);
        }
    }

    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field)]
    public class StiDataColumnAttribute : Attribute
    {
    }

    public class StiDataParameter
    {
        public string Name { get; set; }
        public int Type { get; set; }
        public int Size { get; set; }

        /// <summary>Value sent with the command (set by the report's SQL-command handler).</summary>
        public object ParameterValue { get; set; }

        public StiDataParameter() { }

        public StiDataParameter(string name, int type, int size)
        {
            Name = name; Type = type; Size = size;
        }
    }

    public class StiDataParametersCollection : List<StiDataParameter>
    {
        public StiDataParameter this[string name]
        {
            get
            {
                foreach (var p in this)
                    if (string.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase)) return p;
                return null;
            }
        }

        public new void AddRange(IEnumerable<StiDataParameter> parametros)
        {
            base.AddRange(parametros);
        }
    }

    /// <summary>Rows of a data source with a current position (the row the report's handlers read).</summary>
    public class StiDataSource
    {
        public string Name { get; set; }
        public string Alias { get; set; }
        public string NameInSource { get; set; }
        public StiDataColumnsCollection Columns { get; } = new StiDataColumnsCollection();
        public StiDataParametersCollection Parameters { get; } = new StiDataParametersCollection();
        public DataTable DataTable { get; set; }
        public int Position { get; set; }
        public StiReport Report { get; internal set; }

        /// <summary>Raised before the data is read: the report's handler writes the command and parameter values.</summary>
        public event EventHandler Connecting;

        internal void InvokeConnecting() => Connecting?.Invoke(this, EventArgs.Empty);

        public int Count => DataTable == null ? 0 : DataTable.Rows.Count;

        /// <summary>Value of a column in the current row (null where there is no row or no such column).</summary>
        public object this[string column]
        {
            get
            {
                if (DataTable == null || Position < 0 || Position >= DataTable.Rows.Count) return null;
                int i = DataTable.Columns.IndexOf(column);
                if (i < 0)
                {
                    foreach (var c in Columns)
                        if (c.Name == column && c.NameInSource != null) { i = DataTable.Columns.IndexOf(c.NameInSource); break; }
                    if (i < 0) return null;
                }
                object v = DataTable.Rows[Position][i];
                return v is DBNull ? null : v;
            }
        }

        /// <summary>Fills the rows before rendering (SQL sources run their command).</summary>
        internal virtual void Conectar(StiReport report) { }
    }

    public enum StiSqlSourceType
    {
        Table,
        StoredProcedure
    }

    public class StiSqlSource : StiDataSource
    {
        public string SqlCommand { get; set; }
        public int CommandTimeout { get; set; } = 30;
        public StiSqlSourceType Type { get; set; }

        public StiSqlSource() { }

        /// <summary>
        /// connectOnStart and reconnectOnEachRow are ignored in this stub, unlike Stimulsoft, which
        /// keeps them as the ConnectOnStart and ReconnectOnEachRow properties. Here the rows are
        /// filled once by Conectar before rendering.
        /// </summary>
        public StiSqlSource(string nameInSource, string name, string alias, string sqlCommand, bool connectOnStart, bool reconnectOnEachRow, int commandTimeout)
        {
            NameInSource = nameInSource; Name = name; Alias = alias; SqlCommand = sqlCommand;
            CommandTimeout = commandTimeout;
        }

        internal override void Conectar(StiReport report)
        {
            InvokeConnecting();
            var db = report.Dictionary.Databases[NameInSource] as StiSqlDatabase;
            if (db == null)
                foreach (var d in report.Dictionary.Databases)
                    if (d is StiSqlDatabase s) { db = s; break; }
            if (db == null || string.IsNullOrEmpty(SqlCommand))
            {
                DataTable = new DataTable(Name);
                Position = 0;
                return;
            }
            var tabla = new DataTable(Name);
            using (var cn = new SqlConnection(db.ConnectionString))
            using (var cmd = new SqlCommand(SqlCommand, cn))
            {
                if (Type == StiSqlSourceType.StoredProcedure && SqlCommand.Trim().IndexOf(' ') < 0)
                    cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandTimeout = CommandTimeout;
                foreach (var p in Parameters)
                {
                    var sp = cmd.Parameters.Add(p.Name, (SqlDbType)p.Type);
                    if (p.Size > 0) sp.Size = p.Size;
                    sp.Value = p.ParameterValue ?? DBNull.Value;
                }
                using (var da = new SqlDataAdapter(cmd))
                    da.Fill(tabla);
            }
            DataTable = tabla;
            Position = 0;
        }
    }

    public class StiDataSourcesCollection : List<StiDataSource>
    {
        public StiDataSource this[string name]
        {
            get
            {
                foreach (var d in this)
                    if (d.Name == name) return d;
                foreach (var d in this)
                    if (string.Equals(d.Name, name, StringComparison.OrdinalIgnoreCase) || d.Alias == name) return d;
                return null;
            }
        }
    }

    public enum StiVariableInitBy
    {
        Value,
        Expression
    }

    public enum StiDateTimeType
    {
        Date,
        DateAndTime,
        Time
    }

    /// <summary>How a variable is asked for in a dialog (kept).</summary>
    public class StiDialogInfo
    {
        public StiDateTimeType DateTimeType { get; set; }
        public string Mask { get; set; }
        public bool AllowUserValues { get; set; }
        public string[] Keys { get; set; }
        public string[] Values { get; set; }

        public StiDialogInfo() { }

        public StiDialogInfo(StiDateTimeType dateTimeType, string mask, bool allowUserValues, string[] keys, string[] values)
        {
            DateTimeType = dateTimeType; Mask = mask; AllowUserValues = allowUserValues; Keys = keys; Values = values;
        }

        /// <summary>Keys and values taken from two columns of a data source ("Source.column").</summary>
        public StiDialogInfo(StiDateTimeType dateTimeType, string mask, bool allowUserValues, string keysColumn, string valuesColumn)
        {
            DateTimeType = dateTimeType; Mask = mask; AllowUserValues = allowUserValues; KeysColumn = keysColumn; ValuesColumn = valuesColumn;
        }

        public string KeysColumn { get; set; }
        public string ValuesColumn { get; set; }
    }

    public class StiVariable
    {
        public string Category { get; set; }
        public string Name { get; set; }
        public string Alias { get; set; }
        public string Description { get; set; }
        public Type Type { get; set; } = typeof(string);
        public string Value { get; set; }
        public bool ReadOnly { get; set; }
        public StiVariableInitBy InitBy { get; set; }
        public bool RequestFromUser { get; set; }
        public StiDialogInfo DialogInfo { get; set; }

        /// <summary>Value set from the host (report["name"] = value) for a variable without a field.</summary>
        public object ValueObject { get; set; }

        public StiVariable() { }

        public StiVariable(string category, string name, Type type, string value, bool readOnly)
            : this(category, name, name, "", type, value, readOnly, StiVariableInitBy.Value, false) { }

        public StiVariable(string category, string name, string alias, string description, Type type, string value, bool readOnly, StiVariableInitBy initBy, bool requestFromUser)
        {
            Category = category; Name = name; Alias = alias; Description = description; Type = type;
            Value = value; ReadOnly = readOnly; InitBy = initBy; RequestFromUser = requestFromUser;
        }

        public StiVariable(string category, string name, string alias, string description, Type type, string value, bool readOnly, StiVariableInitBy initBy, bool requestFromUser, StiDialogInfo dialogInfo)
            : this(category, name, alias, description, type, value, readOnly, initBy, requestFromUser)
        {
            DialogInfo = dialogInfo;
        }
    }

    public class StiVariablesCollection : List<StiVariable>
    {
        public StiVariable this[string name]
        {
            get
            {
                foreach (var v in this)
                    if (v.Name == name) return v;
                return null;
            }
        }
    }

    /// <summary>Running aggregate (Init at the start of its band, CalcItem per row, GetValue at the end).</summary>
    public abstract class StiAggregateFunctionService
    {
        public abstract void Init();
        public abstract void CalcItem(object value);
        public abstract object GetValue();

        public virtual void SetValue(object value) { }

        protected static bool EsNulo(object value) => value == null || value is DBNull;
    }

    public class StiSumDecimalFunctionService : StiAggregateFunctionService
    {
        private decimal suma;

        public StiSumDecimalFunctionService() { }

        /// <summary>runningTotal: the sums are reset by the report's own Init calls either way.</summary>
        public StiSumDecimalFunctionService(bool runningTotal) { }

        public override void Init() => suma = 0m;

        public override void CalcItem(object value)
        {
            if (!EsNulo(value)) suma += Convert.ToDecimal(value, CultureInfo.InvariantCulture);
        }

        public override object GetValue() => suma;

        public override void SetValue(object value) => suma = EsNulo(value) ? 0m : Convert.ToDecimal(value, CultureInfo.InvariantCulture);
    }

    public class StiSumDoubleFunctionService : StiAggregateFunctionService
    {
        private double suma;

        public override void Init() => suma = 0d;

        public override void CalcItem(object value)
        {
            if (!EsNulo(value)) suma += Convert.ToDouble(value, CultureInfo.InvariantCulture);
        }

        public override object GetValue() => suma;

        public override void SetValue(object value) => suma = EsNulo(value) ? 0d : Convert.ToDouble(value, CultureInfo.InvariantCulture);
    }

    public class StiCountFunctionService : StiAggregateFunctionService
    {
        private long cuenta;

        public override void Init() => cuenta = 0;

        public override void CalcItem(object value) => cuenta++;

        public override object GetValue() => cuenta;

        public override void SetValue(object value) => cuenta = EsNulo(value) ? 0 : Convert.ToInt64(value, CultureInfo.InvariantCulture);
    }

    public static class StiFunctionsProgrammingShortcut
    {
        /// <summary>Pairs of condition and value: the value of the first true condition, else null.</summary>
        public static object Switch(params object[] pares)
        {
            for (int i = 0; i + 1 < pares.Length; i += 2)
                if (pares[i] is bool b && b) return pares[i + 1];
            return null;
        }
    }

    public static class StiFunctionsDate
    {
        public static DateTime DateSerial(long year, long month, long day)
        {
            return new DateTime((int)year, 1, 1).AddMonths((int)month - 1).AddDays(day - 1);
        }

        public static long Year(DateTime date) => date.Year;

        public static long Month(DateTime date) => date.Month;
    }
}
