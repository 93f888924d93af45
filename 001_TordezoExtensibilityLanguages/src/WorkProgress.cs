/*
 * Tracks a current index and three progress counters selected by WorkProgessCountInfo. Count reads
 * a counter, SetCount replaces it and AddToCount adjusts it, and all three use the same
 * value-to-field mapping.
 */
namespace Tordezo.Extensibility.Languages
{
	[System.Runtime.InteropServices.ComVisible(false)]
	public class WorkProgress
	{
		private int _currentIndex = 0;
		private int _countOfEmptyEntries;
		private int _countOfRevisedEntries;
		private int _countOfModifiedEntriesSource;

		public int CurrentIndex
		{
			get { return _currentIndex; }
			set { _currentIndex = value; }
		}

		public int Count(WorkProgessCountInfo info)
		{
			switch (info)
			{
				case WorkProgessCountInfo.CountOfNotEmptyEntries:
					return _countOfEmptyEntries;
				case WorkProgessCountInfo.CountOfUpToDateSourceEntries:
					return _countOfModifiedEntriesSource;
				case WorkProgessCountInfo.CountOfRevisedEntries:
					return _countOfRevisedEntries;
			}

			// Any other enum value reads as 0.
			return 0;
		}

		/// <summary>
		/// Enum values outside the three cases are ignored, so nothing is stored for them.
		/// </summary>
		internal void SetCount(WorkProgessCountInfo info, int value)
		{
			switch (info)
			{
				case WorkProgessCountInfo.CountOfNotEmptyEntries:
					this._countOfEmptyEntries = value;
					break;
				case WorkProgessCountInfo.CountOfUpToDateSourceEntries:
					this._countOfModifiedEntriesSource = value;
					break;
				case WorkProgessCountInfo.CountOfRevisedEntries:
					this._countOfRevisedEntries = value;
					break;
			}
		}

		/// <summary>
		/// A negative value lowers the counter; for example, 5 plus -2 leaves 3.
		/// </summary>
		internal void AddToCount(WorkProgessCountInfo info, int value)
		{
			switch (info)
			{
				case WorkProgessCountInfo.CountOfNotEmptyEntries:
					this._countOfEmptyEntries += value;
					break;
				case WorkProgessCountInfo.CountOfUpToDateSourceEntries:
					this._countOfModifiedEntriesSource += value;
					break;
				case WorkProgessCountInfo.CountOfRevisedEntries:
					this._countOfRevisedEntries += value;
					break;
			}
		}
	}
}
