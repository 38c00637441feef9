using System;
using System.Data;
using System.Reflection;

namespace com.welronia.SQLServerDAL
{
	/// <summary>
	/// 按列名给实体的同名属性赋值（不分大小写），空值保留实体的缺省值
	/// </summary>
	internal static class ModelFill
	{
		public static T Fill<T>(T model, DataRow row)
		{
			foreach (PropertyInfo p in typeof(T).GetProperties())
			{
				if (!p.CanWrite || !row.Table.Columns.Contains(p.Name) || row[p.Name] is DBNull)
					continue;
				string v = row[p.Name].ToString();
				if (p.PropertyType == typeof(string))
					p.SetValue(model, v, null);
				else if (p.PropertyType == typeof(int) && v != "")
					p.SetValue(model, Convert.ToInt32(Convert.ToDecimal(v)), null);
				else if (p.PropertyType == typeof(DateTime) && v != "")
					p.SetValue(model, DateTime.Parse(v), null);
			}
			return model;
		}

		/// <summary>
		/// 数据集第一行填成实体，没有行时返回 null
		/// </summary>
		public static T First<T>(DataSet ds) where T : new()
		{
			if (ds.Tables.Count == 0 || ds.Tables[0].Rows.Count == 0)
				return default(T);
			return Fill(new T(), ds.Tables[0].Rows[0]);
		}
	}
}
