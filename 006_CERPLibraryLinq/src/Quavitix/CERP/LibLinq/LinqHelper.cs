/*
 * Copies a sequence of objects into a new DataTable with one column per public property and one
 * row per element. Column names and types come from the first element's runtime type, and that
 * same property list is read from every element.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Linq.Expressions;
using System.Data;

namespace Quavitix.CERP.LibLinq
{
    public class LinqHelper
    {
        public static DataTable LinqQueryToDataTable(IEnumerable<object> v)
        {
            dynamic firstRecord = v.FirstOrDefault();
            // An empty sequence yields null, not an empty table.
            if (firstRecord == null)
                return null;
            PropertyInfo[] properties = firstRecord.GetType().GetProperties();
            DataTable dt = new DataTable();
            foreach (PropertyInfo pi in properties)
            {
                Type ColType = pi.PropertyType;
                // DataColumn does not accept Nullable types, so an int? property becomes an Int32
                // column.
                if ((ColType.IsGenericType) && (ColType.GetGenericTypeDefinition() == typeof(Nullable<>)))
                {
                    dt.Columns.Add(pi.Name, Nullable.GetUnderlyingType(ColType));
                }
                else
                {
                    dt.Columns.Add(pi.Name, pi.PropertyType);
                }
            }
            foreach (dynamic value in v)
            {
                DataRow row = dt.NewRow();
                // Column i was added from properties[i], so the indexes line up, and null values
                // are stored as DBNull.Value.
                for (int i = 0; i < dt.Columns.Count; i++)
                    row[i] = (properties[i].GetValue(value) != null) ? properties[i].GetValue(value) : DBNull.Value;
                dt.Rows.Add(row);
            }
            // Marks the new rows Unchanged instead of Added.
            dt.AcceptChanges();
            return dt;
        } /// LinqQueryToDataTable()-
    }
}
