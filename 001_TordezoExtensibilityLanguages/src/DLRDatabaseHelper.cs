/*
 * Reads, writes and deletes custom language XML in the company database's DynaLanguages table,
 * using the application's shared connection. GetDLRXmlDocument, IsSerialized and TryDLRRemove go
 * through one cached recordset of rows whose Contents is not null. Dispose releases that
 * recordset.
 */
namespace Tordezo.Extensibility.Languages
{
	using System;
	using System.Runtime.InteropServices;
	using System.Xml;

	using Tordezo.Foundation;

	[ComVisible(false)]
	public class DLRDatabaseHelper : IDisposable
	{
		private bool disposedValue = false;

		/// <summary>
		/// Opened lazily by GetRecordset and then reused by later calls until Dispose or
		/// TryDLRRemove releases it.
		/// </summary>
		private SysaFen.CRecordset _languageRecordset;

		protected virtual void Dispose(bool disposing)
		{
			if (!this.disposedValue)
			{
				if (disposing)
				{
					if (_languageRecordset != null)
					{
						try
						{
							Marshal.ReleaseComObject(_languageRecordset);
						}
						catch (System.Exception)
						{
						}
					}
				}
			}

			this.disposedValue = true;
		}

		public bool TryDLRRemove(LanguageResource resource)
		{
			SysaFen.CConnection connection = GetConnection();
			if (connection == null)
			{
				throw new System.Exception("Database connection cannot be null.");
			}

			try
			{
				// When no row has Contents, nothing is deleted and the method returns false.
				if (IsSerialized())
				{
					if (_languageRecordset != null && Marshal.IsComObject(_languageRecordset))
						Marshal.ReleaseComObject(_languageRecordset);

					int recordsAffected = 0;
					int affectedTables = 0;
					int options = 0;
					// string.Concat turns the Guid into text, and single quotes are doubled
					// because the value is embedded inside a quoted SQL literal.
					string guid = string.Concat(resource.Guid).Replace("'", "''");

					connection.Execute("DELETE FROM [DynaLanguages] WHERE [GUID] = '" + guid + "'", ref recordsAffected, ref affectedTables, options, null, false);
					// Anything other than exactly one deleted row, whether none or several, is
					// reported by throwing.
					if (recordsAffected != 1)
					{
						throw new System.Exception("Cannot uninstall personalized language.");
					}
					return true;
				}
			}
			catch (System.Exception ex)
			{
				throw ex;
			}

			return false;
		}

		/// <summary>
		/// Stores the resource's current contents in its DynaLanguages row, adding the row when
		/// the company has none under its guid.
		/// </summary>
		public void SetDLRXmlDocument(LanguageResource resource)
		{
			SysaFen.CConnection connection = GetConnection();
			if (connection == null) throw new System.Exception("Cannot open company database");

			int recordsAffected = 0;
			int options = 0;
			object[] values = new object[] { resource.GetCurrentContents().OuterXml, string.Concat(resource.Guid) };
			connection.Execute("UPDATE DynaLanguages SET Contents = ? WHERE GUID = ?", ref recordsAffected, ref options, -1, values, false);
			// If the update matched no row, the same parameter values insert a new one, so the
			// table ends with a row for this guid either way.
			if (recordsAffected == 0)
				connection.Execute("INSERT INTO DynaLanguages (Contents, GUID) VALUES (?, ?)", ref recordsAffected, ref options, -1, values, false);
		}

		public XmlDocument GetDLRXmlDocument()
		{
			try
			{
				// Without a connection the method returns null rather than throwing, unlike the
				// other members.
				if (Foundation.Instances.Application.AppObject.Database.Connection == null)
				{
					return null;
				}

				SysaFen.CRecordset recordset = GetRecordset();
				if (recordset.HasRecords)
				{
					// Contents is read from the recordset's current row, and any value that is not
					// a string gives null.
					object contents = recordset.get_Collect("Contents", ADODB.DataTypeEnum.adVarChar);
					if (contents != null && contents is string)
					{
						XmlDocument doc = new XmlDocument();
						doc.LoadXml(Convert.ToString(contents));
						return doc;
					}

					return null;
				}

				return null;
			}
			catch (System.Exception ex)
			{
				throw ex;
			}
		}

		public bool IsSerialized()
		{
			SysaFen.CRecordset recordset = GetRecordset();
			return recordset.HasRecords;
		}

		private SysaFen.CRecordset GetRecordset()
		{
			SysaFen.CConnection connection = GetConnection();
			if (connection == null) throw new System.Exception("Cannot open company database");

			// The query is run only once per instance; later calls reuse the open recordset.
			if (_languageRecordset == null) _languageRecordset = connection.OpenRS("SELECT * FROM DynaLanguages WHERE NOT [Contents] IS NULL", EvmeVio.OpenModeEnum.omDefault, EvmeVio.OpenOptionsEnum.ooDefault, null, -1);
			// Resync runs on every call so that HasRecords and Contents match the table after
			// earlier updates or deletes.
			_languageRecordset.Resync(true, EvmeVio.DataSetResyncEnum.dsResyncAllValues);

			return _languageRecordset;
		}

		private SysaFen.CConnection GetConnection()
		{
			return Foundation.Instances.Application.AppObject.Database.Connection;
		}

		public void Dispose()
		{
			Dispose(true);
			GC.SuppressFinalize(this);
		}
	}
}
