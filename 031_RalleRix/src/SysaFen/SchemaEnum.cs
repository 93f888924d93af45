/*
 * Names the schema kinds passed to _CConnection.OpenSchema, which returns a CRecordset for the
 * chosen kind.
 */
using System.Runtime.InteropServices;

namespace SysaFen
{
	[Guid("EAE75C00-2C2A-4B14-85F5-73852703849F")]
	public enum SchemaEnum
	{
		/// <summary>
		/// Members are ordered by name, not by value. Together they use every value from 0 to 43
		/// exactly once, plus -1 for adSchemaProviderSpecific. Because each value is explicit,
		/// reordering lines is harmless, but changing a number changes what is sent over COM.
		/// </summary>
		adSchemaActions = 41,
		/// <summary>
		/// default(SchemaEnum) is adSchemaAsserts, since it holds 0.
		/// </summary>
		adSchemaAsserts = 0,
		adSchemaCatalogs = 1,
		adSchemaCharacterSets = 2,
		adSchemaCheckConstraints = 5,
		adSchemaCollations = 3,
		adSchemaColumnPrivileges = 13,
		adSchemaColumns = 4,
		adSchemaColumnsDomainUsage = 11,
		adSchemaCommands = 42,
		adSchemaConstraintColumnUsage = 6,
		adSchemaConstraintTableUsage = 7,
		adSchemaCubes = 32,
		adSchemaDBInfoKeywords = 30,
		adSchemaDBInfoLiterals = 31,
		adSchemaDimensions = 33,
		adSchemaForeignKeys = 27,
		adSchemaFunctions = 40,
		adSchemaHierarchies = 34,
		adSchemaIndexes = 12,
		adSchemaKeyColumnUsage = 8,
		adSchemaLevels = 35,
		adSchemaMeasures = 36,
		adSchemaMembers = 38,
		adSchemaPrimaryKeys = 28,
		adSchemaProcedureColumns = 29,
		adSchemaProcedureParameters = 26,
		adSchemaProcedures = 16,
		adSchemaProperties = 37,
		adSchemaProviderSpecific = -1,
		adSchemaProviderTypes = 22,
		adSchemaReferentialConstraints = 9,
		adSchemaSchemata = 17,
		adSchemaSets = 43,
		adSchemaSQLLanguages = 18,
		adSchemaStatistics = 19,
		adSchemaTableConstraints = 10,
		adSchemaTablePrivileges = 14,
		adSchemaTables = 20,
		adSchemaTranslations = 21,
		adSchemaTrustees = 39,
		adSchemaUsagePrivileges = 15,
		adSchemaViewColumnUsage = 24,
		adSchemaViews = 23,
		adSchemaViewTableUsage = 25
	}
}
