// Framework stand-in: the accounting core's document data objects, whose header has lines in a
// detail section: a purchase order (PurcHdr, lines PurcDet by ExPurcId) and an assembly (AssemblyHdr,
// components AssemblyDet by ExId). A new document is dated today. A line saved before its header
// saves the header first. On save a purchase order totals its lines (quantity × unit price), and an
// assembly lists the components of its item's kit (ItemKitDet) for the quantity to build, its total
// cost being theirs at the items' cost.
using System;
using System.Data;

namespace Tordezo.Stubs.Framework
{
    static class AccountingDocuments
    {
        internal static CDataObjectClass Attach(CDataObjectClass dataObject)
        {
            switch (dataObject.ID.ToUpperInvariant())
            {
                case "PURCHDR":
                    AddLines(dataObject, "PurcDet", "ExPurcId", "PurcDate").Saving += header =>
                    {
                        object id = Value(header, "InPurcId");
                        if (id != null)
                            header.CurrentRow["TotAmnt"] = Number(header.Connection.Scalar("SELECT SUM(Qty * UnitPrice) FROM PurcDet WHERE ExPurcId = ?", id));
                    };
                    break;
                case "ASSEMBLYHDR":
                    AddLines(dataObject, "AssemblyDet", "ExId", "AssemblyDate").Saved += header =>
                    {
                        object id = Value(header, "ID");
                        CConnectionClass connection = header.Connection;
                        connection.NonQuery("DELETE FROM AssemblyDet WHERE ExId = ?", id);
                        decimal buildQty = Number(Value(header, "BuildQty"));
                        foreach (DataRow component in connection.Fill("SELECT ExItemId, Qty FROM ItemKitDet WHERE ExItemKitId = ?", -1, Value(header, "ExItemId")).Rows)
                            connection.NonQuery("INSERT INTO AssemblyDet (ExId, ExItemId, Qty) VALUES (?, ?, ?)", id, component["ExItemId"], Number(component["Qty"]) * buildQty);
                        decimal totalCost = Number(connection.Scalar("SELECT SUM(AssemblyDet.Qty * Item.Cost) FROM AssemblyDet INNER JOIN Item ON AssemblyDet.ExItemId = Item.InItemId WHERE ExId = ?", id));
                        connection.NonQuery("UPDATE AssemblyHdr SET TotalCost = ? WHERE ID = ?", totalCost, id);
                        header.CurrentRow["TotalCost"] = totalCost;
                        header.CurrentRow.AcceptChanges();
                    };
                    break;
            }
            return dataObject;
        }

        /// <summary>Adds the lines section; returns the header's data set, which dates a new document today.</summary>
        static IDataSetClass AddLines(CDataObjectClass dataObject, string linesTable, string relationColumn, string dateColumn)
        {
            var sections = (ISectionsClass)dataObject.Sections;
            var header = (IDataSetClass)sections.Header.DataSet;
            var connection = header.Connection;
            var lines = new ISectionClass(connection, linesTable, EvmeVio.SectionArea.saDetail);
            sections.AddDetail(lines);
            header.Saving += h =>
            {
                if (h.CurrentRow.IsNull(dateColumn))
                    h.CurrentRow[dateColumn] = DateTime.Today;
            };
            ((IDataSetClass)lines.DataSet).Saving += line =>
            {
                EvmeVio.IDataValidationError error = null;
                if (header.CurrentRow.IsNull(((ISectionClass)header.Section).IDMember.Name))
                    header.Save(0, ref error);
                line.CurrentRow[relationColumn] = header.CurrentRow[((ISectionClass)header.Section).IDMember.Name];
            };
            return header;
        }

        static object Value(IDataSetClass dataSet, string column)
        {
            return dataSet.CurrentRow.IsNull(column) ? null : dataSet.CurrentRow[column];
        }

        static decimal Number(object value)
        {
            return value == null || value is DBNull ? 0 : Convert.ToDecimal(value);
        }
    }
}
