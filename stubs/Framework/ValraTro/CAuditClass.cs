// Framework stand-in: the accounting core's audit (ValraTro.CAudit, created with New): an entry is a
// row of the company's AuditTrial table, naming the audited record by its source and key, with the
// message, the amounts before and after and the time it was written.
namespace ValraTro
{
    public class CAuditClass : _CAudit, CAudit
    {
        public void InsertAuditEntry(bool Delete, string Source, int ExSrcKeyVal, string AuditMessage, decimal OldAmount, decimal NewAmount)
        {
            var connection = (Tordezo.Stubs.Framework.CConnectionClass)new RalleRix.CAppObjectClass().Application.Database.Connection;
            connection.NonQuery("INSERT INTO AuditTrial (Source, ExSrcKeyVal, AuditMessage, OldAmount, NewAmount, IsDelete, AuditDate) VALUES (?, ?, ?, ?, ?, ?, ?)",
                Source, ExSrcKeyVal, AuditMessage, OldAmount, NewAmount, Delete, System.DateTime.Now);
        }

        #region Declared by the interfaces, not called: they throw
        string _CAudit.GetModificationInfo(string Source, int ExSrcKeyVal) { throw new System.NotImplementedException(); }
        #endregion
    }
}
