// Stand-in for SQL Server and the parts of System.Data.SqlClient that MainDAC and MultiDAC call
// (SqlConnection, SqlCommand, SqlDataAdapter). There is no SQL Server here: this source is compiled
// into 003 as linked source (internal, so 003's own types win over System.Data's) and hands on to
// SQLite through Mono.Data.Sqlite. It takes the real System.Data.SqlClient.SqlParameter objects.
// - The connection string names the SQLite file (Data Source=...). A file that does not exist yet is
//   made from the shipped schema, sql/tables.sql beside 003's assembly.
// - A stored procedure is the text file sql/procedures/NAME.sql (SQLite's dialect). Its @names are
//   bound from the command's parameters (a missing one is NULL). OUTPUT and ReturnValue parameters
//   take the value of a result column of the same name (without @), the last such column wins.
// - Dates are read and written as text 'yyyy-MM-dd HH:mm:ss'.
// - A result set with the single column EXEC stands for SQL Server's EXEC(@sql): its text is run
//   after the procedure's own statements, with the same parameters, and its results follow.
// - For the SQL Server text the project's code builds: isnull(a,b) is run as SQLite's ifnull(a,b), and
//   getdate() is there as a function.
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace System.Data.SqlClient
{
	internal sealed class SqlConnection : IDisposable
	{
		internal SqliteConnection Inner;

		static SqlConnection()
		{
			SqliteFunction.RegisterFunction(typeof(GetDateFunction));
		}

		public SqlConnection(string connectionString)
		{
			ConnectionString = connectionString;
		}

		public string ConnectionString { get; set; }

		public ConnectionState State
		{
			get { return Inner == null ? ConnectionState.Closed : Inner.State; }
		}

		internal static string SqlDir
		{
			get { return Path.Combine(Path.GetDirectoryName(typeof(SqlConnection).Assembly.Location), "sql"); }
		}

		public void Open()
		{
			Match m = Regex.Match(ConnectionString, @"Data Source\s*=\s*([^;]+)", RegexOptions.IgnoreCase);
			bool fresh = m.Success && !File.Exists(m.Groups[1].Value.Trim());
			Inner = new SqliteConnection(ConnectionString);
			Inner.Open();
			if (fresh)
			{
				using (SqliteCommand c = new SqliteCommand(File.ReadAllText(Path.Combine(SqlDir, "tables.sql")), Inner))
					c.ExecuteNonQuery();
			}
		}

		public void Close()
		{
			if (Inner != null)
				Inner.Dispose();
			Inner = null;
		}

		public void Dispose()
		{
			Close();
		}
	}

	/// <summary>The parameters of a command (what MainDAC calls of SqlParameterCollection).</summary>
	internal sealed class SqlParameterList : List<SqlParameter>
	{
		public SqlParameter this[string name]
		{
			get { return Find(p => string.Equals(p.ParameterName.TrimStart('@'), name.TrimStart('@'), StringComparison.OrdinalIgnoreCase)); }
		}

		public new SqlParameter Add(SqlParameter p)
		{
			base.Add(p);
			return p;
		}
	}

	internal sealed class SqlCommand : IDisposable
	{
		public SqlCommand()
		{
			Parameters = new SqlParameterList();
			CommandType = CommandType.Text;
		}

		public SqlCommand(string commandText, SqlConnection connection) : this()
		{
			CommandText = commandText;
			Connection = connection;
		}

		public string CommandText { get; set; }
		public CommandType CommandType { get; set; }
		public SqlConnection Connection { get; set; }
		public SqlParameterList Parameters { get; private set; }

		public int ExecuteNonQuery()
		{
			int rows;
			Run(out rows);
			return rows;
		}

		public object ExecuteScalar()
		{
			int rows;
			List<DataTable> tables = Run(out rows);
			return tables.Count > 0 && tables[0].Rows.Count > 0 ? tables[0].Rows[0][0] : null;
		}

		/// <summary>Runs the text or procedure; returns its result sets and sets the output parameters.</summary>
		internal List<DataTable> Run(out int rowsAffected)
		{
			string sql = CommandText;
			if (CommandType == CommandType.StoredProcedure)
			{
				string file = Path.Combine(Path.Combine(SqlConnection.SqlDir, "procedures"), CommandText + ".sql");
				if (!File.Exists(file))
					throw new SqlStandInException("Could not find stored procedure '" + CommandText + "'.");
				sql = File.ReadAllText(file);
			}
			List<DataTable> tables = new List<DataTable>();
			List<string> execs = new List<string>();
			rowsAffected = Execute(sql, tables, execs);
			foreach (string text in execs)
				rowsAffected += Execute(text, tables, new List<string>());
			foreach (SqlParameter p in Parameters)
			{
				if (p.Direction == ParameterDirection.Input)
					continue;
				string col = p.ParameterName.TrimStart('@');
				foreach (DataTable t in tables)
					if (t.Columns.Contains(col) && t.Rows.Count > 0)
						p.Value = ToParameterType(p, t.Rows[0][col]);
			}
			return tables;
		}

		static object ToParameterType(SqlParameter p, object v)
		{
			if (v == null || v is DBNull)
				return DBNull.Value;
			switch (p.DbType)
			{
				case DbType.Int32: return Convert.ToInt32(v);
				case DbType.AnsiString: case DbType.String: case DbType.AnsiStringFixedLength: case DbType.StringFixedLength: return Convert.ToString(v);
				default: return v;
			}
		}

		int Execute(string sql, List<DataTable> tables, List<string> execs)
		{
			sql = Regex.Replace(sql, @"\bisnull\s*\(", "ifnull(", RegexOptions.IgnoreCase);
			using (SqliteCommand c = new SqliteCommand(sql, Connection.Inner))
			{
				foreach (Match m in Regex.Matches(sql, @"@\w+"))
				{
					if (c.Parameters.Contains(m.Value))
						continue;
					SqlParameter p = Parameters[m.Value];
					object v = p == null || p.Value == null ? DBNull.Value : p.Value;
					if (v is DateTime)
						v = ((DateTime)v).ToString("yyyy-MM-dd HH:mm:ss");
					c.Parameters.Add(new SqliteParameter(m.Value, v));
				}
				using (SqliteDataReader r = c.ExecuteReader())
				{
					do
					{
						if (r.FieldCount == 0)
							continue;
						DataTable t = new DataTable();
						for (int i = 0; i < r.FieldCount; i++)
							t.Columns.Add(t.Columns.Contains(r.GetName(i)) ? r.GetName(i) + i : r.GetName(i), typeof(object));
						while (r.Read())
						{
							object[] values = new object[r.FieldCount];
							r.GetValues(values);
							for (int i = 0; i < values.Length; i++)
								if (values[i] is DateTime)
									values[i] = ((DateTime)values[i]).ToString("yyyy-MM-dd HH:mm:ss");
							t.Rows.Add(values);
						}
						if (t.Columns.Count == 1 && string.Equals(t.Columns[0].ColumnName, "EXEC", StringComparison.OrdinalIgnoreCase))
						{
							foreach (DataRow row in t.Rows)
								execs.Add(row[0].ToString());
						}
						else
							tables.Add(t);
					} while (r.NextResult());
					r.Close();
					return r.RecordsAffected < 0 ? 0 : r.RecordsAffected;
				}
			}
		}

		public void Dispose()
		{
		}
	}

	internal sealed class SqlDataAdapter : IDisposable
	{
		public SqlDataAdapter()
		{
		}

		public SqlDataAdapter(SqlCommand selectCommand)
		{
			SelectCommand = selectCommand;
		}

		public SqlCommand SelectCommand { get; set; }

		public int Fill(DataSet dataSet, string srcTable)
		{
			int rows;
			List<DataTable> tables = SelectCommand.Run(out rows);
			for (int i = 0; i < tables.Count; i++)
			{
				tables[i].TableName = i == 0 ? srcTable : srcTable + i;
				dataSet.Tables.Add(tables[i]);
			}
			return tables.Count > 0 ? tables[0].Rows.Count : 0;
		}

		public void Dispose()
		{
		}
	}

	/// <summary>The error a failing statement or a missing procedure raises.</summary>
	internal sealed class SqlStandInException : Exception
	{
		public SqlStandInException(string message) : base(message)
		{
		}
	}

	[SqliteFunction(Name = "getdate", Arguments = 0, FuncType = FunctionType.Scalar)]
	internal sealed class GetDateFunction : SqliteFunction
	{
		public override object Invoke(object[] args)
		{
			return DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss");
		}
	}
}
