// Stand-in for the host library's geodatabase workspace on the server (ESRI.ArcGIS.DataSourcesGDB):
// query definitions run their SELECT on the MariaDB server of stubs/sde as given; tables take new
// rows through parameters; feature classes and raster datasets open only when the server's own
// registry (sde.layers, sde.raster_columns) lists them.
namespace ESRI.ArcGIS.DataSourcesGDB
{
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.Geodatabase;
    using MySqlConnector;

    public partial class SdeWorkspace : IWorkspace, IFeatureWorkspace, IRasterWorkspaceEx
    {
        private readonly MySqlConnection m_connection;
        private readonly string m_owner;

        public SdeWorkspace(MySqlConnection connection, string owner)
        {
            m_connection = connection;
            m_owner = owner;
        }

        public IQueryDef CreateQueryDef()
        {
            return new SdeQueryDef(this);
        }

        public ITable OpenTable(string name)
        {
            var table = SplitName(name);
            SdeFields fields;
            // A table that does not exist surfaces here as the server's MySqlException from this
            // empty SELECT, not as the COMException the library raises when OpenTable cannot find
            // a table.
            Select("SELECT * FROM " + Quote(table) + " WHERE 1 = 0", out fields);
            return new SdeTable(this, table, fields);
        }

        /// <summary>
        /// The returned dataset carries only the OWNER.TABLE name as the registry spells it; the
        /// library's feature class or raster dataset also exposes fields, extent and data, none of
        /// which this stub offers.
        /// </summary>
        public IFeatureClass OpenFeatureClass(string name)
        {
            return new SdeDataset(Registered("sde.layers", name));
        }

        public IRasterDataset OpenRasterDataset(string name)
        {
            return new SdeDataset(Registered("sde.raster_columns", name));
        }

        /// <summary>Runs a SELECT and keeps its rows.</summary>
        internal List<object[]> Select(string sql, out SdeFields fields)
        {
            var rows = new List<object[]>();
            using (var command = new MySqlCommand(sql, m_connection))
            using (var reader = command.ExecuteReader())
            {
                fields = new SdeFields(Enumerable.Range(0, reader.FieldCount).Select(reader.GetName).ToArray());
                while (reader.Read())
                {
                    var values = new object[reader.FieldCount];
                    reader.GetValues(values);
                    rows.Add(values);
                }
            }
            return rows;
        }

        internal void Insert(string[] table, SdeRow row)
        {
            var names = new List<string>();
            var parameters = new List<string>();
            var fields = (SdeFields)row.Fields;
            using (var command = new MySqlCommand { Connection = m_connection })
            {
                for (int i = 0; i < fields.Count; i++)
                {
                    if (!row.IsSet(i))
                        continue;
                    names.Add(Quote(fields.Name(i)));
                    parameters.Add("@p" + i);
                    command.Parameters.AddWithValue("@p" + i, row[i]);
                }
                command.CommandText = "INSERT INTO " + Quote(table) + " (" + string.Join(", ", names) +
                    ") VALUES (" + string.Join(", ", parameters) + ")";
                // Prepared on the server, the values travel apart from the SQL text (the session's
                // NO_BACKSLASH_ESCAPES would otherwise keep the client's escapes).
                command.Prepare();
                command.ExecuteNonQuery();
            }
        }

        /// <summary>OWNER.TABLE as the registry lists it; an unqualified name is the login user's.</summary>
        private string Registered(string registry, string name)
        {
            var table = SplitName(name);
            using (var command = new MySqlCommand("SELECT owner, table_name FROM " + registry +
                " WHERE owner = @owner AND table_name = @table", m_connection))
            {
                command.Parameters.AddWithValue("@owner", table[0]);
                command.Parameters.AddWithValue("@table", table[1]);
                command.Prepare();
                using (var reader = command.ExecuteReader())
                {
                    if (!reader.Read())
                        throw new COMException("The table was not found: " + name + " is not registered in " + registry + ".");
                    return reader.GetString(0) + "." + reader.GetString(1);
                }
            }
        }

        private string[] SplitName(string name)
        {
            int dot = name.LastIndexOf('.');
            return dot < 0 ? new[] { m_owner, name } : new[] { name.Substring(0, dot), name.Substring(dot + 1) };
        }

        private static string Quote(string identifier)
        {
            return "`" + identifier.Replace("`", "``") + "`";
        }

        private static string Quote(string[] table)
        {
            return Quote(table[0]) + "." + Quote(table[1]);
        }
    }

    public partial class SdeQueryDef : IQueryDef
    {
        private readonly SdeWorkspace m_workspace;

        public SdeQueryDef(SdeWorkspace workspace)
        {
            m_workspace = workspace;
        }

        public string SubFields { get; set; }
        public string Tables { get; set; }
        public string WhereClause { get; set; }

        public ICursor Evaluate()
        {
            string sql = "SELECT " + SubFields + " FROM " + Tables;
            if (!string.IsNullOrEmpty(WhereClause))
                sql += " WHERE " + WhereClause;
            SdeFields fields;
            var rows = m_workspace.Select(sql, out fields);
            return new SdeCursor(fields, rows);
        }
    }

    /// <summary>A search cursor over the rows a query returned.</summary>
    public partial class SdeCursor : ICursor
    {
        private readonly SdeFields m_fields;
        private readonly Queue<object[]> m_rows;

        public SdeCursor(SdeFields fields, IEnumerable<object[]> rows)
        {
            m_fields = fields;
            m_rows = new Queue<object[]>(rows);
        }

        public IRow NextRow()
        {
            return m_rows.Count == 0 ? null : new SdeRow(m_fields, m_rows.Dequeue());
        }

        public void InsertRow(IRowBuffer buffer)
        {
            throw new COMException("A search cursor takes no new rows.");
        }
    }

    /// <summary>An insert cursor: each row buffer becomes one new row of its table.</summary>
    public partial class SdeInsertCursor : ICursor
    {
        private readonly SdeTable m_table;

        public SdeInsertCursor(SdeTable table)
        {
            m_table = table;
        }

        public IRow NextRow()
        {
            return null;
        }

        public void InsertRow(IRowBuffer buffer)
        {
            m_table.Workspace.Insert(m_table.QualifiedName, (SdeRow)buffer);
        }
    }

    public partial class SdeTable : ITable
    {
        public SdeTable(SdeWorkspace workspace, string[] qualifiedName, SdeFields fields)
        {
            Workspace = workspace;
            QualifiedName = qualifiedName;
            Fields = fields;
        }

        internal SdeWorkspace Workspace { get; private set; }
        internal string[] QualifiedName { get; private set; }
        public SdeFields Fields { get; private set; }

        /// <summary>
        /// useBuffering is ignored: each InsertRow on the returned cursor runs its own INSERT at
        /// once, while the library, with buffering on, holds rows until its buffer fills or the
        /// cursor is flushed.
        /// </summary>
        public ICursor Insert(bool useBuffering)
        {
            return new SdeInsertCursor(this);
        }

        public IRowBuffer CreateRowBuffer()
        {
            return new SdeRow(Fields, new object[Fields.Count]);
        }
    }

    public partial class SdeFields : IFields
    {
        private readonly string[] m_names;

        public SdeFields(string[] names)
        {
            m_names = names;
        }

        public int Count { get { return m_names.Length; } }

        public string Name(int index)
        {
            return m_names[index];
        }

        public int FindField(string name)
        {
            return Array.FindIndex(m_names, n => string.Equals(n, name, StringComparison.OrdinalIgnoreCase));
        }
    }

    /// <summary>A row read from a cursor, or a row buffer whose set values an insert cursor writes.</summary>
    public partial class SdeRow : IRow
    {
        private readonly SdeFields m_fields;
        private readonly object[] m_values;
        private readonly bool[] m_set;

        public SdeRow(SdeFields fields, object[] values)
        {
            m_fields = fields;
            m_values = values;
            m_set = new bool[values.Length];
        }

        public IFields Fields { get { return m_fields; } }

        public object this[int index]
        {
            get { return m_values[index]; }
            set { m_values[index] = value; m_set[index] = true; }
        }

        internal bool IsSet(int index)
        {
            return m_set[index];
        }
    }

    /// <summary>A registered feature class or raster dataset, named OWNER.TABLE.</summary>
    public partial class SdeDataset : IFeatureClass, IRasterDataset, IDataset
    {
        public SdeDataset(string name)
        {
            Name = name;
        }

        public string Name { get; private set; }
    }
}
