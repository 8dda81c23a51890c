// Stand-in for the Data Abstract client (written from its callers): the data stream is a DataSet written as XML with its schema.
using System;
using System.Data;
using RemObjects.SDK;
using RemObjects.SDK.Types;

namespace RemObjects.DataAbstract
{
    public class Bin2DataStreamer
    {
        /// <summary>Loads table aTableName of the stream into aTable: its missing columns and/or its rows.</summary>
        public void ReadDataTable(Binary aSource, string aTableName, DataTable aTable, bool aApplySchema, bool aApplyData)
        {
            var data = new DataSet();
            aSource.Position = 0;
            data.ReadXml(aSource, XmlReadMode.ReadSchema);
            DataTable source = data.Tables[aTableName];
            if (source == null)
                throw new ArgumentException("The data stream holds no table named " + aTableName + ".");
            if (aApplySchema)
                foreach (DataColumn column in source.Columns)
                    if (!aTable.Columns.Contains(column.ColumnName)) aTable.Columns.Add(column.ColumnName, column.DataType);
            if (!aApplyData) return;
            foreach (DataRow row in source.Rows)
            {
                DataRow target = aTable.NewRow();
                foreach (DataColumn column in source.Columns)
                    if (aTable.Columns.Contains(column.ColumnName)) target[column.ColumnName] = row[column];
                aTable.Rows.Add(target);
            }
        }
    }

    public class RemoteDataAdapter
    {
        public IRemoteService RemoteService { get; set; }
        public Bin2DataStreamer DataStreamer { get; set; }
        public bool DynamicSelect { get; set; }
    }
}
