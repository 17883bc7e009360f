// SQL Server stand-in: an ADO.NET provider (invariant name JetPos.SqlStandIn) that takes the program's T-SQL and SQL Server connection strings and hands them on to MariaDB through MySqlConnector.
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Text;
using System.Text.RegularExpressions;
using MySqlConnector;

namespace SqlStandIn
{
    /// <summary>The provider factory; DbProviderFactories reads its static Instance field.</summary>
    public sealed class StandInFactory : DbProviderFactory
    {
        public static readonly StandInFactory Instance = new StandInFactory();

        public override DbConnection CreateConnection() { return new StandInConnection(); }
        public override DbCommand CreateCommand() { return new StandInCommand(); }
        public override DbParameter CreateParameter() { return new MySqlParameter(); }
        public override DbDataAdapter CreateDataAdapter() { return new StandInDataAdapter(); }
    }

    /// <summary>Fills through the stand-in's commands (DbDataAdapter does all the work).</summary>
    public sealed class StandInDataAdapter : DbDataAdapter
    {
    }

    /// <summary>A connection taking a SQL Server connection string; on open it puts MariaDB in its MSSQL mode.</summary>
    public sealed class StandInConnection : DbConnection
    {
        internal readonly MySqlConnection Inner = new MySqlConnection();
        private string baglanti = "";

        public override string ConnectionString
        {
            get { return baglanti; }
            set { baglanti = value ?? ""; Inner.ConnectionString = Cevir(baglanti); }
        }

        /// <summary>Turns SQL Server's keys into MySqlConnector's; JETPOS_DB, when set, names the database.</summary>
        internal static string Cevir(string sqlServer)
        {
            var kaynak = new DbConnectionStringBuilder { ConnectionString = sqlServer };
            var hedef = new MySqlConnectionStringBuilder { SslMode = MySqlSslMode.None, GuidFormat = MySqlGuidFormat.None, NoBackslashEscapes = true };
            foreach (string anahtar in kaynak.Keys)
            {
                string deger = Convert.ToString(kaynak[anahtar]);
                switch (anahtar.ToLowerInvariant())
                {
                    case "data source":
                        string[] parca = deger.Split(',');
                        hedef.Server = parca[0].Trim() == "." ? "127.0.0.1" : parca[0].Trim();
                        if (parca.Length > 1) hedef.Port = uint.Parse(parca[1].Trim());
                        break;
                    case "initial catalog": hedef.Database = deger; break;
                    case "user id": hedef.UserID = deger; break;
                    case "password": hedef.Password = deger; break;
                    // Integrated Security has no meaning here.
                }
            }
            string db = Environment.GetEnvironmentVariable("JETPOS_DB");
            if (!string.IsNullOrEmpty(db)) hedef.Database = db;
            return hedef.ConnectionString;
        }

        public override void Open()
        {
            Inner.Open();
            using (var cmd = new MySqlCommand("SET sql_mode='MSSQL,NO_BACKSLASH_ESCAPES'", Inner)) cmd.ExecuteNonQuery();
        }

        public override void Close() { Inner.Close(); }
        public override void ChangeDatabase(string databaseName) { Inner.ChangeDatabase(databaseName); }
        public override string Database { get { return Inner.Database; } }
        public override string DataSource { get { return Inner.DataSource; } }
        public override string ServerVersion { get { return Inner.ServerVersion; } }
        public override ConnectionState State { get { return Inner.State; } }
        protected override DbProviderFactory DbProviderFactory { get { return StandInFactory.Instance; } }
        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel) { return Inner.BeginTransaction(isolationLevel); }
        protected override DbCommand CreateDbCommand() { return new StandInCommand { Connection = this }; }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Inner.Dispose();
            base.Dispose(disposing);
        }
    }

    /// <summary>A command whose T-SQL text is rewritten into MariaDB's just before it runs.</summary>
    public sealed class StandInCommand : DbCommand
    {
        private readonly MySqlCommand inner = new MySqlCommand();
        private StandInConnection baglanti;

        public override string CommandText { get; set; } = "";
        public override int CommandTimeout { get { return inner.CommandTimeout; } set { inner.CommandTimeout = value; } }
        public override CommandType CommandType { get { return inner.CommandType; } set { inner.CommandType = value; } }
        public override bool DesignTimeVisible { get; set; }
        public override UpdateRowSource UpdatedRowSource { get { return inner.UpdatedRowSource; } set { inner.UpdatedRowSource = value; } }
        protected override DbParameterCollection DbParameterCollection { get { return inner.Parameters; } }
        protected override DbTransaction DbTransaction { get { return inner.Transaction; } set { inner.Transaction = (MySqlTransaction)value; } }

        protected override DbConnection DbConnection
        {
            get { return baglanti; }
            set { baglanti = (StandInConnection)value; inner.Connection = baglanti == null ? null : baglanti.Inner; }
        }

        private void Hazirla()
        {
            inner.CommandText = CommandType == CommandType.Text ? TSql.Cevir(CommandText) : CommandText;
        }

        public override void Cancel() { inner.Cancel(); }
        public override void Prepare() { }
        protected override DbParameter CreateDbParameter() { return inner.CreateParameter(); }
        public override int ExecuteNonQuery() { Hazirla(); return inner.ExecuteNonQuery(); }
        public override object ExecuteScalar() { Hazirla(); return inner.ExecuteScalar(); }
        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior) { Hazirla(); return inner.ExecuteReader(behavior); }

        protected override void Dispose(bool disposing)
        {
            if (disposing) inner.Dispose();
            base.Dispose(disposing);
        }
    }

    /// <summary>The few T-SQL forms the program's statements use, in MariaDB's words.</summary>
    public static class TSql
    {
        private const string Operand = @"(?:\[?\w+\]?\.)?\[?\w+\]?";
        private static readonly Regex Metin = new Regex(@"'(?:[^']|'')*'");
        private static readonly Regex Birlestir = new Regex(@"(" + Operand + @")\s*\+\s*(\u0001\d+\u0002)\s*\+\s*(" + Operand + ")");
        private static readonly Regex Top = new Regex(@"^\s*SELECT\s+TOP\s+(\d+)\s", RegexOptions.IgnoreCase);
        private static readonly Regex IsNull = new Regex(@"\bISNULL\s*\(", RegexOptions.IgnoreCase);

        public static string Cevir(string sql)
        {
            // String literals are set aside first, so nothing inside them is rewritten.
            var metinler = new List<string>();
            sql = Metin.Replace(sql, m => { metinler.Add(m.Value); return "\u0001" + (metinler.Count - 1) + "\u0002"; });

            sql = IsNull.Replace(sql, "IFNULL(");
            // a + 'x' + b joins text; with a date on the left SQL Server adds the time to the date, given
            // here as the text 'yyyy-MM-dd hh:mm:ss' (DATE() of a text that is no date is NULL).
            sql = Birlestir.Replace(sql, m => string.Format("IFNULL(CONCAT(DATE({0}),{1},{2}),CONCAT({0},{1},{2}))", m.Groups[1].Value, m.Groups[2].Value, m.Groups[3].Value));
            // SELECT TOP n ... (the program's statements start so) becomes SELECT ... LIMIT n.
            Match t = Top.Match(sql);
            if (t.Success) sql = "SELECT " + sql.Substring(t.Length).TrimEnd() + " LIMIT " + t.Groups[1].Value;

            return Regex.Replace(sql, @"\u0001(\d+)\u0002", m => metinler[int.Parse(m.Groups[1].Value)]);
        }
    }
}
