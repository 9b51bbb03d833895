// Stand-in for Microsoft SQL Server: a TDS listener on 127.0.0.1 in front of PostgreSQL.
// Usage: SqlServer --port 14330 --pg "<npgsql connection string>" --user sa --password peldarex --load Database/Master.sql ...
using System.Net;
using System.Net.Sockets;
using System.Text;
using Npgsql;

namespace SqlServerStandIn;

public static class Program
{
    static string user = "sa", password = "peldarex";

    public static int Main(string[] args)
    {
        int port = 14330; string pg = "Host=127.0.0.1;Port=54329;Username=postgres;Database=sqlserver";
        var loads = new List<string>();
        for (int i = 0; i < args.Length - 1; i++)
        {
            switch (args[i])
            {
                case "--port": port = int.Parse(args[++i]); break;
                case "--pg": pg = args[++i]; break;
                case "--user": user = args[++i]; break;
                case "--password": password = args[++i]; break;
                case "--load": loads.Add(args[++i]); break;
            }
        }
        var csb = new NpgsqlConnectionStringBuilder(pg) { Pooling = false, IncludeErrorDetail = true };
        Session.Source = NpgsqlDataSource.Create(csb.ConnectionString);

        var boot = new Session(null);
        boot.Open();
        // The T-SQL built-ins created here do less than SQL Server's. DATENAME gives Spanish month
        // and weekday names although the login announces us_english, where SQL Server gives
        // English ones. FORMAT handles only the N0, n0 and #,##0 number patterns, with a dot as
        // thousands separator, and returns other numbers as plain text. ISNUMERIC accepts only
        // plain decimal or exponent numbers, so '$' or '1,000' give 0 here but 1 in SQL Server.
        // PATINDEX trims the % signs off both ends, so 'abc%' is found anywhere in the text, not
        // only at its start.
        using (var c = new NpgsqlCommand(Bootstrap, boot.Pg)) c.ExecuteNonQuery();
        boot.Pg.Dispose();
        Session.Source = NpgsqlDataSource.Create(csb.ConnectionString);     // again, to know citext and the domains
        boot.Open();
        boot.LoadStoredProcs();
        foreach (var file in loads)
        {
            Console.WriteLine("loading " + file);
            boot.LoadScript(file);
        }
        boot.Pg.Dispose();

        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{port}");
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => Serve(client)) { IsBackground = true }.Start();
        }
    }

    static void Serve(TcpClient client)
    {
        client.NoDelay = true;
        Session s = null;
        try
        {
            using var net = client.GetStream();
            var tds = new TdsStream(net);
            while (true)
            {
                byte type = tds.ReadMessage(out var data);
                switch (type)
                {
                    case 18: PreLogin(tds); break;
                    case 16:
                        s = Login(tds, data);
                        if (s == null) return;
                        break;
                    case 1:
                    case 3:
                    case 14:
                        if (s == null) return;
                        tds.Begin();
                        if (tds.ResetRequested) s.Reset();
                        if (type == 1)
                        {
                            var r = new TdsReader(data); r.SkipAllHeaders();
                            s.Batch(Encoding.Unicode.GetString(data, r.Pos, data.Length - r.Pos));
                        }
                        else if (type == 3)
                        {
                            try { s.Rpc(data); }
                            catch (Exception ex) { s.Error(ex); tds.Done(0xFD, 0, 0, 0); }
                        }
                        else s.TransactionRequest(data);
                        tds.Flush();
                        break;
                    case 6:
                        // An attention here only gets the DONE token with its attention bit, and
                        // nothing is cancelled. Each connection's requests run one at a time, so
                        // the earlier request has already finished and flushed its reply. SQL
                        // Server instead stops the batch that is still running when the attention
                        // arrives.
                        tds.Begin(); tds.Done(0xFD, TdsStream.DoneAttn, 0, 0); tds.Flush();
                        break;
                    default:
                        return;
                }
            }
        }
        catch (EndOfStreamException) { }
        catch (IOException) { }
        catch (Exception ex) { Console.Error.WriteLine("connection: " + ex); }
        finally
        {
            try { s?.Pg?.Dispose(); } catch { }
            client.Dispose();
        }
    }

    /// <summary>
    /// The reply is fixed and ignores what the client sent in its own pre-login message. MARS is
    /// always answered as off and the thread id as zero, whereas SQL Server turns MARS on when the
    /// client asks for it.
    /// </summary>
    static void PreLogin(TdsStream tds)
    {
        // VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS
        var opts = new (byte tok, byte[] val)[]
        {
            (0, new byte[] { 16, 0, 0x10, 0x00, 0, 0 }),
            (1, new byte[] { 2 }),
            (2, new byte[] { 0 }),
            (3, new byte[] { 0, 0, 0, 0 }),
            (4, new byte[] { 0 }),
        };
        tds.Begin(4);
        int off = opts.Length * 5 + 1;
        foreach (var (tok, val) in opts)
        {
            tds.Write(tok); tds.Write((byte)(off >> 8)); tds.Write((byte)off); tds.Write((byte)(val.Length >> 8)); tds.Write((byte)val.Length);
            off += val.Length;
        }
        tds.Write(0xFF);
        foreach (var (_, val) in opts) tds.Write(val);
        tds.Flush();
    }

    static Session Login(TdsStream tds, byte[] d)
    {
        var r = new TdsReader(d);
        int packetSize = BitConverter.ToInt32(d, 8);
        string Field(int at, bool pwd = false)
        {
            int off = BitConverter.ToUInt16(d, at), len = BitConverter.ToUInt16(d, at + 2);
            if (len == 0) return "";
            var b = new byte[len * 2]; Buffer.BlockCopy(d, off, b, 0, len * 2);
            if (pwd) for (int i = 0; i < b.Length; i++) { byte x = (byte)(b[i] ^ 0xA5); b[i] = (byte)((x << 4 & 0xF0) | (x >> 4)); }
            return Encoding.Unicode.GetString(b);
        }
        string u = Field(40), p = Field(44, true), db = Field(68);
        tds.Begin(4);
        if (!u.Equals(user, StringComparison.OrdinalIgnoreCase) || p != password)
        {
            tds.Message(true, 18456, 1, 14, $"Login failed for user '{u}'.");
            tds.Done(0xFD, TdsStream.DoneError, 0, 0);
            tds.Flush();
            return null;
        }
        var s = new Session(tds);
        try
        {
            s.Open();
            if (db.Length == 0) db = "master";
            s.Use(db, false);
            s.LoginDb = db;
        }
        catch (Exception ex)
        {
            tds.Message(true, ex is SqlError se ? se.Number : 4060, 1, 11, $"Cannot open database \"{db}\" requested by the login. The login failed. " + ex.Message);
            tds.Done(0xFD, TdsStream.DoneError, 0, 0);
            tds.Flush();
            return null;
        }
        if (packetSize < 512 || packetSize > 32767) packetSize = 4096;
        tds.EnvChange(1, db, "master");
        tds.Message(false, 5701, 2, 0, $"Changed database context to '{db}'.");
        tds.EnvChangeBytes(7, TdsStream.Collation, Array.Empty<byte>());
        tds.EnvChange(2, "us_english", "");
        tds.LoginAck();
        tds.EnvChange(4, packetSize.ToString(), "4096");
        tds.Done(0xFD, 0, 0, 0);
        tds.Flush();
        tds.PacketSize = packetSize;
        return s;
    }

    /// <summary>Helper objects in PostgreSQL's public schema: types, operators and T-SQL built-ins.</summary>
    const string Bootstrap = """
CREATE EXTENSION IF NOT EXISTS citext SCHEMA public;
CREATE EXTENSION IF NOT EXISTS pgcrypto SCHEMA public;
CREATE SCHEMA IF NOT EXISTS master;
CREATE TABLE IF NOT EXISTS public.__procs (db text, name text, body text, PRIMARY KEY (db, name));
DO $$ BEGIN CREATE DOMAIN public.tsqlbit AS smallint; EXCEPTION WHEN duplicate_object THEN NULL; END $$;
DO $$ BEGIN CREATE DOMAIN public.tsqltinyint AS smallint; EXCEPTION WHEN duplicate_object THEN NULL; END $$;
CREATE OR REPLACE FUNCTION public.__concat(text, text) RETURNS text LANGUAGE sql IMMUTABLE STRICT AS 'SELECT $1 || $2';
DO $$ BEGIN CREATE OPERATOR public.+ (LEFTARG = text, RIGHTARG = text, FUNCTION = public.__concat); EXCEPTION WHEN duplicate_function THEN NULL; END $$;
CREATE OR REPLACE FUNCTION public.__tsadd(timestamp, numeric) RETURNS timestamp LANGUAGE sql IMMUTABLE STRICT AS 'SELECT $1 + $2 * interval ''1 day''';
CREATE OR REPLACE FUNCTION public.__tssub(timestamp, numeric) RETURNS timestamp LANGUAGE sql IMMUTABLE STRICT AS 'SELECT $1 - $2 * interval ''1 day''';
DO $$ BEGIN CREATE OPERATOR public.+ (LEFTARG = timestamp, RIGHTARG = numeric, FUNCTION = public.__tsadd); EXCEPTION WHEN duplicate_function THEN NULL; END $$;
DO $$ BEGIN CREATE OPERATOR public.- (LEFTARG = timestamp, RIGHTARG = numeric, FUNCTION = public.__tssub); EXCEPTION WHEN duplicate_function THEN NULL; END $$;
DO $$ DECLARE op text; fn text; BEGIN
  FOREACH op IN ARRAY ARRAY['=','<>','<','>','<=','>='] LOOP
    fn := CASE op WHEN '=' THEN 'eq' WHEN '<>' THEN 'ne' WHEN '<' THEN 'lt' WHEN '>' THEN 'gt' WHEN '<=' THEN 'le' ELSE 'ge' END;
    EXECUTE format('CREATE OR REPLACE FUNCTION public.__tn_%s(text, numeric) RETURNS boolean LANGUAGE sql IMMUTABLE STRICT AS ''SELECT CAST(btrim($1) AS numeric) %s $2''', fn, op);
    EXECUTE format('CREATE OR REPLACE FUNCTION public.__nt_%s(numeric, text) RETURNS boolean LANGUAGE sql IMMUTABLE STRICT AS ''SELECT $1 %s CAST(btrim($2) AS numeric)''', fn, op);
    BEGIN EXECUTE format('CREATE OPERATOR public.%s (LEFTARG = text, RIGHTARG = numeric, FUNCTION = public.__tn_%s)', op, fn); EXCEPTION WHEN duplicate_function THEN NULL; END;
    BEGIN EXECUTE format('CREATE OPERATOR public.%s (LEFTARG = numeric, RIGHTARG = text, FUNCTION = public.__nt_%s)', op, fn); EXCEPTION WHEN duplicate_function THEN NULL; END;
  END LOOP;
END $$;
DO $$ DECLARE t text; s text; BEGIN
  FOREACH s IN ARRAY ARRAY['text', 'character varying', 'public.citext'] LOOP
    FOREACH t IN ARRAY ARRAY['timestamp', 'date', 'integer', 'bigint', 'smallint', 'numeric', 'double precision', 'real', 'uuid'] LOOP
      BEGIN EXECUTE format('CREATE CAST (%s AS %s) WITH INOUT AS ASSIGNMENT', s, t); EXCEPTION WHEN duplicate_object THEN NULL; END;
    END LOOP;
  END LOOP;
END $$;
CREATE OR REPLACE FUNCTION public.__i8toi4(bigint) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT CAST($1 AS integer)';
DO $$ BEGIN
  CREATE AGGREGATE public.__sum(integer) (SFUNC = int4_sum, STYPE = int8, FINALFUNC = public.__i8toi4);
  CREATE AGGREGATE public.__sum(smallint) (SFUNC = int2_sum, STYPE = int8, FINALFUNC = public.__i8toi4);
  CREATE AGGREGATE public.__sum(bigint) (SFUNC = int8pl, STYPE = int8);
  CREATE AGGREGATE public.__sum(numeric) (SFUNC = numeric_add, STYPE = numeric);
  CREATE AGGREGATE public.__sum(float8) (SFUNC = float8pl, STYPE = float8);
  CREATE AGGREGATE public.__sum(real) (SFUNC = float4pl, STYPE = real);
EXCEPTION WHEN duplicate_function THEN NULL; END $$;
CREATE OR REPLACE FUNCTION public.__lastval() RETURNS numeric LANGUAGE plpgsql AS $$ BEGIN RETURN lastval(); EXCEPTION WHEN others THEN RETURN NULL; END $$;
CREATE OR REPLACE FUNCTION public.__toint(numeric) RETURNS numeric LANGUAGE sql IMMUTABLE AS 'SELECT trunc($1)';
CREATE OR REPLACE FUNCTION public.__toint(float8) RETURNS numeric LANGUAGE sql IMMUTABLE AS 'SELECT trunc($1)::numeric';
CREATE OR REPLACE FUNCTION public.__toint(text) RETURNS numeric LANGUAGE sql IMMUTABLE AS 'SELECT CASE WHEN btrim($1) = '''' THEN 0 ELSE trunc(CAST(btrim($1) AS numeric)) END';
CREATE OR REPLACE FUNCTION public.__toint0(text) RETURNS numeric LANGUAGE sql IMMUTABLE AS 'SELECT CASE WHEN btrim($1) = '''' THEN 0 ELSE CAST(btrim($1) AS numeric) END';
CREATE OR REPLACE FUNCTION public.__avgint(bigint[]) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT CASE WHEN $1[1] = 0 THEN NULL ELSE ($1[2] / $1[1])::integer END';
DO $$ BEGIN
  CREATE AGGREGATE public.__avg(integer) (SFUNC = int4_avg_accum, STYPE = int8[], FINALFUNC = public.__avgint, INITCOND = '{0,0}');
  CREATE AGGREGATE public.__avg(smallint) (SFUNC = int2_avg_accum, STYPE = int8[], FINALFUNC = public.__avgint, INITCOND = '{0,0}');
  CREATE AGGREGATE public.__avg(numeric) (SFUNC = numeric_avg_accum, STYPE = internal, FINALFUNC = numeric_avg);
  CREATE AGGREGATE public.__avg(float8) (SFUNC = float8_accum, STYPE = float8[], FINALFUNC = float8_avg, INITCOND = '{0,0,0}');
EXCEPTION WHEN duplicate_function THEN NULL; END $$;
CREATE OR REPLACE FUNCTION public.__toint(boolean) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT CAST($1 AS integer)';
CREATE OR REPLACE FUNCTION public.__charindex(text, text, integer DEFAULT 1) RETURNS integer LANGUAGE sql IMMUTABLE AS
  'SELECT CASE WHEN $3 <= 1 THEN strpos($2, $1) WHEN strpos(substr($2, $3), $1) = 0 THEN 0 ELSE strpos(substr($2, $3), $1) + $3 - 1 END';
CREATE OR REPLACE FUNCTION public.__patindex(text, text) RETURNS integer LANGUAGE sql IMMUTABLE AS
  'SELECT COALESCE((SELECT position(m[1] in $2) FROM regexp_match($2, ''('' || replace(replace(trim(both ''%'' from $1), ''_'', ''.''), ''%'', ''.*'') || '')'') AS m), 0)';
CREATE OR REPLACE FUNCTION public.__str(float8, integer DEFAULT 10, integer DEFAULT 0) RETURNS text LANGUAGE sql IMMUTABLE AS
  'SELECT CASE WHEN length(to_char(round($1::numeric, $3), ''FM999999999999999990'' || CASE WHEN $3 > 0 THEN ''.'' || repeat(''0'', $3) ELSE '''' END)) > $2 THEN repeat(''*'', $2)
   ELSE lpad(to_char(round($1::numeric, $3), ''FM999999999999999990'' || CASE WHEN $3 > 0 THEN ''.'' || repeat(''0'', $3) ELSE '''' END), $2) END';
CREATE OR REPLACE FUNCTION public.__isnumeric(text) RETURNS integer LANGUAGE sql IMMUTABLE AS
  'SELECT CASE WHEN $1 ~ ''^\s*[-+]?(\d+\.?\d*|\.\d+)([eE][-+]?\d+)?\s*$'' THEN 1 ELSE 0 END';
CREATE OR REPLACE FUNCTION public.__isdate(text) RETURNS integer LANGUAGE plpgsql IMMUTABLE AS
  $$ BEGIN PERFORM CAST($1 AS timestamp); RETURN 1; EXCEPTION WHEN others THEN RETURN 0; END $$;
CREATE OR REPLACE FUNCTION public.__datepart(text, timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE $1
    WHEN 'year' THEN extract(year FROM $2)::int WHEN 'quarter' THEN extract(quarter FROM $2)::int
    WHEN 'month' THEN extract(month FROM $2)::int WHEN 'dayofyear' THEN extract(doy FROM $2)::int
    WHEN 'day' THEN extract(day FROM $2)::int
    WHEN 'week' THEN ((extract(doy FROM $2)::int + extract(dow FROM date_trunc('year', $2))::int - 1) / 7) + 1
    WHEN 'weekday' THEN extract(dow FROM $2)::int + 1
    WHEN 'hour' THEN extract(hour FROM $2)::int WHEN 'minute' THEN extract(minute FROM $2)::int
    WHEN 'second' THEN floor(extract(second FROM $2))::int WHEN 'millisecond' THEN (extract(milliseconds FROM $2)::int % 1000)
  END $$;
CREATE OR REPLACE FUNCTION public.__datename(text, timestamp) RETURNS text LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE $1
    WHEN 'month' THEN (ARRAY['enero','febrero','marzo','abril','mayo','junio','julio','agosto','septiembre','octubre','noviembre','diciembre'])[extract(month FROM $2)::int]
    WHEN 'weekday' THEN (ARRAY['domingo','lunes','martes','miércoles','jueves','viernes','sábado'])[extract(dow FROM $2)::int + 1]
    ELSE public.__datepart($1, $2)::text END $$;
CREATE OR REPLACE FUNCTION public.__dateadd(text, numeric, timestamp) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE $1
    WHEN 'year' THEN $3 + make_interval(years => trunc($2)::int)
    WHEN 'quarter' THEN $3 + make_interval(months => 3 * trunc($2)::int)
    WHEN 'month' THEN $3 + make_interval(months => trunc($2)::int)
    WHEN 'week' THEN $3 + make_interval(days => 7 * trunc($2)::int)
    WHEN 'hour' THEN $3 + make_interval(hours => trunc($2)::int)
    WHEN 'minute' THEN $3 + make_interval(mins => trunc($2)::int)
    WHEN 'second' THEN $3 + make_interval(secs => trunc($2)::int)
    WHEN 'millisecond' THEN $3 + make_interval(secs => trunc($2) / 1000.0)
    ELSE $3 + make_interval(days => trunc($2)::int) END $$;
CREATE OR REPLACE FUNCTION public.__datediff(text, timestamp, timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE $1
    WHEN 'year' THEN (extract(year FROM $3) - extract(year FROM $2))::int
    WHEN 'quarter' THEN ((extract(year FROM $3) * 4 + extract(quarter FROM $3)) - (extract(year FROM $2) * 4 + extract(quarter FROM $2)))::int
    WHEN 'month' THEN ((extract(year FROM $3) * 12 + extract(month FROM $3)) - (extract(year FROM $2) * 12 + extract(month FROM $2)))::int
    WHEN 'week' THEN ((($3::date - extract(dow FROM $3)::int) - ($2::date - extract(dow FROM $2)::int)) / 7)::int
    WHEN 'hour' THEN ((extract(epoch FROM date_trunc('hour', $3)) - extract(epoch FROM date_trunc('hour', $2))) / 3600)::int
    WHEN 'minute' THEN ((extract(epoch FROM date_trunc('minute', $3)) - extract(epoch FROM date_trunc('minute', $2))) / 60)::int
    WHEN 'second' THEN (extract(epoch FROM date_trunc('second', $3)) - extract(epoch FROM date_trunc('second', $2)))::int
    WHEN 'millisecond' THEN ((extract(epoch FROM $3) - extract(epoch FROM $2)) * 1000)::int
    ELSE ($3::date - $2::date) END $$;
CREATE OR REPLACE FUNCTION public.__eomonth(timestamp) RETURNS timestamp LANGUAGE sql IMMUTABLE AS
  'SELECT (date_trunc(''month'', $1) + interval ''1 month'' - interval ''1 day'')::date::timestamp';
CREATE OR REPLACE FUNCTION public.__fmt(timestamp, integer) RETURNS text LANGUAGE sql IMMUTABLE AS $$
  SELECT to_char($1, CASE $2
    WHEN 103 THEN 'DD/MM/YYYY' WHEN 3 THEN 'DD/MM/YY' WHEN 105 THEN 'DD-MM-YYYY' WHEN 5 THEN 'DD-MM-YY'
    WHEN 104 THEN 'DD.MM.YYYY' WHEN 4 THEN 'DD.MM.YY' WHEN 101 THEN 'MM/DD/YYYY' WHEN 1 THEN 'MM/DD/YY'
    WHEN 111 THEN 'YYYY/MM/DD' WHEN 112 THEN 'YYYYMMDD' WHEN 102 THEN 'YYYY.MM.DD' WHEN 23 THEN 'YYYY-MM-DD'
    WHEN 108 THEN 'HH24:MI:SS' WHEN 8 THEN 'HH24:MI:SS' WHEN 114 THEN 'HH24:MI:SS:MS'
    WHEN 120 THEN 'YYYY-MM-DD HH24:MI:SS' WHEN 20 THEN 'YYYY-MM-DD HH24:MI:SS'
    WHEN 121 THEN 'YYYY-MM-DD HH24:MI:SS.MS' WHEN 126 THEN 'YYYY-MM-DD"T"HH24:MI:SS.MS'
    ELSE 'YYYY-MM-DD HH24:MI:SS' END) $$;
CREATE OR REPLACE FUNCTION public.__fmt(text, integer) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT $1';
CREATE OR REPLACE FUNCTION public.__fmt(numeric, integer) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT $1::text';
CREATE OR REPLACE FUNCTION public.__todate(text, integer) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN $1 IS NULL OR btrim($1) = '' THEN CASE WHEN $1 IS NULL THEN NULL ELSE timestamp '1900-01-01' END ELSE CASE $2
    WHEN 103 THEN to_timestamp($1, 'DD/MM/YYYY HH24:MI:SS')::timestamp WHEN 3 THEN to_timestamp($1, 'DD/MM/YY')::timestamp
    WHEN 105 THEN to_timestamp($1, 'DD-MM-YYYY HH24:MI:SS')::timestamp WHEN 5 THEN to_timestamp($1, 'DD-MM-YY')::timestamp
    WHEN 104 THEN to_timestamp($1, 'DD.MM.YYYY')::timestamp WHEN 101 THEN to_timestamp($1, 'MM/DD/YYYY')::timestamp
    WHEN 112 THEN to_timestamp($1, 'YYYYMMDD')::timestamp WHEN 111 THEN to_timestamp($1, 'YYYY/MM/DD')::timestamp
    ELSE CAST($1 AS timestamp) END END $$;
CREATE OR REPLACE FUNCTION public.__todate(timestamp, integer) RETURNS timestamp LANGUAGE sql IMMUTABLE AS 'SELECT $1';
CREATE OR REPLACE FUNCTION public.__format(numeric, text) RETURNS text LANGUAGE sql IMMUTABLE AS
  'SELECT CASE WHEN $2 IN (''N0'',''n0'',''#,##0'') THEN replace(to_char(round($1), ''FM999G999G999G999G990''), '','', ''.'') ELSE $1::text END';
CREATE OR REPLACE FUNCTION public.__format(timestamp, text) RETURNS text LANGUAGE sql IMMUTABLE AS
  'SELECT to_char($1, replace(replace(replace(replace($2, ''yyyy'', ''YYYY''), ''dd'', ''DD''), ''HH'', ''HH24''), ''mm'', ''MI''))';
DO $$ DECLARE f text[]; t text; BEGIN
  -- branches of a CASE/COALESCE/UNION brought to the type SQL Server gives them (text is converted, numbers stay)
  FOREACH f SLICE 1 IN ARRAY ARRAY[['__cint','integer'],['__cbig','bigint'],['__cnum','numeric'],['__cflt','float8']] LOOP
    EXECUTE format('CREATE OR REPLACE FUNCTION public.%s(text) RETURNS %s LANGUAGE sql IMMUTABLE AS %L', f[1], f[2],
      format('SELECT CASE WHEN btrim($1) = '''' THEN 0 ELSE CAST(CAST(btrim($1) AS numeric) AS %s) END', f[2]));
    EXECUTE format('CREATE OR REPLACE FUNCTION public.%s(boolean) RETURNS %s LANGUAGE sql IMMUTABLE AS %L', f[1], f[2],
      format('SELECT CAST(CAST($1 AS integer) AS %s)', f[2]));
    FOREACH t IN ARRAY ARRAY['smallint','integer','bigint','numeric','real','float8'] LOOP
      EXECUTE format('CREATE OR REPLACE FUNCTION public.%s(%s) RETURNS %s LANGUAGE sql IMMUTABLE AS ''SELECT $1''', f[1], t, t);
    END LOOP;
  END LOOP;
END $$;
CREATE OR REPLACE FUNCTION public.__cts(text) RETURNS timestamp LANGUAGE sql STABLE AS
  'SELECT CASE WHEN btrim($1) = '''' THEN timestamp ''1900-01-01'' WHEN btrim($1) ~ ''^\d{1,2}:\d{2}'' THEN timestamp ''1900-01-01'' + CAST(btrim($1) AS time)
   ELSE CAST($1 AS timestamp(3)) END';
-- datetime + 'text': the text is converted to datetime (days since 1900-01-01) and added, as the server does
CREATE OR REPLACE FUNCTION public.__tsaddtxt(timestamp, text) RETURNS timestamp LANGUAGE sql STABLE STRICT AS 'SELECT $1 + (public.__cts($2) - timestamp ''1900-01-01'')';
CREATE OR REPLACE FUNCTION public.__txtaddts(text, timestamp) RETURNS timestamp LANGUAGE sql STABLE STRICT AS 'SELECT $2 + (public.__cts($1) - timestamp ''1900-01-01'')';
DO $$ BEGIN CREATE OPERATOR public.+ (LEFTARG = timestamp, RIGHTARG = text, FUNCTION = public.__tsaddtxt); EXCEPTION WHEN duplicate_function THEN NULL; END $$;
DO $$ BEGIN CREATE OPERATOR public.+ (LEFTARG = text, RIGHTARG = timestamp, FUNCTION = public.__txtaddts); EXCEPTION WHEN duplicate_function THEN NULL; END $$;
CREATE OR REPLACE FUNCTION public.__cts(timestamp) RETURNS timestamp LANGUAGE sql IMMUTABLE AS 'SELECT $1';
CREATE OR REPLACE FUNCTION public.__cts(date) RETURNS timestamp LANGUAGE sql IMMUTABLE AS 'SELECT CAST($1 AS timestamp)';
CREATE OR REPLACE FUNCTION public.__cts(numeric) RETURNS timestamp LANGUAGE sql IMMUTABLE AS 'SELECT timestamp ''1900-01-01'' + $1 * interval ''1 day''';
CREATE OR REPLACE FUNCTION public.__cts(float8) RETURNS timestamp LANGUAGE sql IMMUTABLE AS 'SELECT timestamp ''1900-01-01'' + $1 * interval ''1 day''';
-- ROUND(x, n[, truncate]) keeping the type of x
DO $$ DECLARE t text; BEGIN
  FOREACH t IN ARRAY ARRAY['smallint','integer','bigint','real','float8'] LOOP
    EXECUTE format('CREATE OR REPLACE FUNCTION public.__round(%s, integer, integer DEFAULT 0) RETURNS %s LANGUAGE sql IMMUTABLE AS %L', t, t,
      format('SELECT CAST(CASE WHEN $3 <> 0 THEN trunc(CAST($1 AS numeric), $2) ELSE round(CAST($1 AS numeric), $2) END AS %s)', t));
  END LOOP;
END $$;
CREATE OR REPLACE FUNCTION public.__round(numeric, integer, integer DEFAULT 0) RETURNS numeric LANGUAGE sql IMMUTABLE AS
  'SELECT CASE WHEN $3 <> 0 THEN trunc($1, $2) ELSE round($1, $2) END';
CREATE OR REPLACE FUNCTION public.__bit(text) RETURNS smallint LANGUAGE sql IMMUTABLE AS
  'SELECT CASE WHEN lower(btrim($1)) = ''true'' THEN 1 WHEN lower(btrim($1)) = ''false'' THEN 0 ELSE CAST(CAST(btrim($1) AS numeric) <> 0 AS integer) END::smallint';
-- ISNULL(x, ''): the empty string as SQL Server converts it to the type of x
CREATE OR REPLACE FUNCTION public.__blank(text) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT ''''::text';
CREATE OR REPLACE FUNCTION public.__blank(public.citext) RETURNS public.citext LANGUAGE sql IMMUTABLE AS 'SELECT ''''::public.citext';
CREATE OR REPLACE FUNCTION public.__blank(smallint) RETURNS smallint LANGUAGE sql IMMUTABLE AS 'SELECT 0::smallint';
CREATE OR REPLACE FUNCTION public.__blank(integer) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT 0';
CREATE OR REPLACE FUNCTION public.__blank(bigint) RETURNS bigint LANGUAGE sql IMMUTABLE AS 'SELECT 0::bigint';
CREATE OR REPLACE FUNCTION public.__blank(numeric) RETURNS numeric LANGUAGE sql IMMUTABLE AS 'SELECT 0::numeric';
CREATE OR REPLACE FUNCTION public.__blank(real) RETURNS real LANGUAGE sql IMMUTABLE AS 'SELECT 0::real';
CREATE OR REPLACE FUNCTION public.__blank(float8) RETURNS float8 LANGUAGE sql IMMUTABLE AS 'SELECT 0::float8';
CREATE OR REPLACE FUNCTION public.__blank(boolean) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT false';
CREATE OR REPLACE FUNCTION public.__blank(timestamp) RETURNS timestamp LANGUAGE sql IMMUTABLE AS 'SELECT timestamp ''1900-01-01''';
CREATE OR REPLACE FUNCTION public.__blank(date) RETURNS date LANGUAGE sql IMMUTABLE AS 'SELECT date ''1900-01-01''';
CREATE OR REPLACE FUNCTION public.__blank(bytea) RETURNS bytea LANGUAGE sql IMMUTABLE AS 'SELECT ''''::bytea';
CREATE OR REPLACE FUNCTION public.__object_id(text) RETURNS integer LANGUAGE plpgsql STABLE AS $$
DECLARE parts text[]; sch text; obj text; r integer;
BEGIN
  parts := string_to_array(lower(replace(replace($1, '[', ''), ']', '')), '.');
  obj := parts[array_length(parts, 1)];
  sch := CASE WHEN array_length(parts, 1) >= 3 THEN parts[1] ELSE current_schema() END;
  IF left(obj, 1) = '#' THEN
    SELECT c.oid::int INTO r FROM pg_class c WHERE c.relname = obj AND c.relnamespace = pg_my_temp_schema();
    RETURN r;
  END IF;
  SELECT c.oid::int INTO r FROM pg_class c JOIN pg_namespace n ON n.oid = c.relnamespace WHERE n.nspname = sch AND c.relname = obj;
  IF r IS NULL THEN SELECT p.oid::int INTO r FROM pg_proc p JOIN pg_namespace n ON n.oid = p.pronamespace WHERE n.nspname = sch AND p.proname = obj LIMIT 1; END IF;
  IF r IS NULL AND EXISTS (SELECT 1 FROM public.__procs WHERE db = sch AND name = obj) THEN r := abs(hashtext(sch || '.' || obj)); END IF;
  RETURN r;
END $$;
""";
}
