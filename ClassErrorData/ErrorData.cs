/*
 * Keeps an in-memory list of error records, with a cursor that selects one of them. Add appends a
 * record stamped with the product name read at construction. The navigation methods move the
 * cursor and clamp it to valid indices. Values returns the record under the cursor, so callers
 * position the cursor before reading or setting that record's properties. Clear and the
 * constructor reset both the cursor and the highest index to -1, which every method treats as "no
 * records".
 */
using System.Runtime.CompilerServices;
using System.Collections.Generic;

namespace ClassErrorData
{
	public class ErrorData{
		List<ClassError> listErrors;
		/// <summary>
		/// Index of the selected record, or -1 when the list is empty.
		/// </summary>
		private int m_intCurrentRecord;
		
		/// <summary>
		/// Highest valid index, which Add and Clear keep equal to the list count minus one.
		/// </summary>
		private int m_intMaxRecord;
		
		private string m_strAppData;
		
		public class ClassError
		{
			
			private string strAppVerData;
			private int intErrorCode;
			private int intErrorSection;
			private string strMessage;
			private string strRoutine;
			private string strSource;
			private bool bMustShow;
			private bool bHasError;
			
			public string ApplicationName
			{
				get
				{
					return strAppVerData;
				}
			}
			
			public int ErrorCode
			{
				get
				{
					return intErrorCode;
				}
				set
				{
					intErrorCode = value;
				}
			}
			
			public int ErrorSection
			{
				get
				{
					return intErrorSection;
				}
				set
				{
					intErrorSection = value;
				}
			}
			
			public string Message
			{
				get
				{
					return strMessage;
				}
				set
				{
					strMessage = value;
				}
			}
			
			public string Routine
			{
				get
				{
					return strRoutine;
				}
				set
				{
					strRoutine = value;
				}
			}
			
			public string Source
			{
				get
				{
					return strSource;
				}
				set
				{
					strSource = value;
				}
			}
			
			public bool MustShow
			{
				get
				{
					return bMustShow;
				}
				set
				{
					bMustShow = value;
				}
			}
			
			/// <summary>
			/// Only ApplicationName comes from the caller; every other field starts empty, zero or
			/// false.
			/// </summary>
			public ClassError(string ApplicationName)
			{
				
				strAppVerData = "";
				intErrorCode = 0;
				intErrorSection = 0;
				strMessage = "";
				strRoutine = "";
				strSource = "";
				bMustShow = false;
				bHasError = false;
				
				strAppVerData = ApplicationName;
			}
		}
		
		public void  Add()
		{
			listErrors.Add(new ClassError(m_strAppData));
			m_intMaxRecord += 1;
			// The cursor is set only when the first record is added. Later adds leave it where it
			// was, so LastError is needed to reach the newest record.
			if (m_intCurrentRecord == -1)
			{
				m_intCurrentRecord =0;
			}
		}
		
		public long Count()
		{
			return listErrors.Count;
		}
		
		public void  GoToError(int ErrorIndex)
		{
			if (m_intMaxRecord > -1)
			{
				// Out-of-range indices are clamped, not rejected: with three records (max 2), 7
				// becomes 2 and -3 becomes 0.
				if (ErrorIndex > m_intMaxRecord)
				{
					ErrorIndex = m_intMaxRecord;
				}
				else if (ErrorIndex < 0)
				{
					ErrorIndex = 0;
				}
				m_intCurrentRecord = ErrorIndex;
			}
		}
		
		public List<ClassError> ErrorsCollection() {
			return listErrors;
		}
		
		public void  NextError()
		{
			if (m_intMaxRecord > -1)
			{
				m_intCurrentRecord += 1;
				if (m_intCurrentRecord > m_intMaxRecord)
				{
					m_intCurrentRecord = m_intMaxRecord;
				}
			}
		}
		
		public void  PreviousError()
		{
			if (m_intMaxRecord > -1)
			{
				m_intCurrentRecord -= 1;
				if (m_intCurrentRecord < 0)
				{
					m_intCurrentRecord = 0;
				}
			}
		}
		
		public void  FirstError()
		{
			if (m_intMaxRecord > -1)
			{
				m_intCurrentRecord = 0;
			}
		}
		
		public void  LastError()
		{
			if (m_intMaxRecord > - 1)
			{
				m_intCurrentRecord = m_intMaxRecord;
			}
		}
		
		public ClassError Values()
		{
			// An empty list returns null instead of indexing, so callers must check for null.
			if (m_intMaxRecord > - 1)
			{
				return(ClassError)listErrors[m_intCurrentRecord];
			}
			else
			{
				return null;
			}
		}
		
		public void  Clear()
		{
			listErrors.Clear();
			m_intCurrentRecord = - 1;
			m_intMaxRecord = - 1;
		}
		
		[MethodImpl(MethodImplOptions.NoOptimization | MethodImplOptions.NoInlining)]
		public ErrorData() : base()
		{
			
			listErrors = new List<ClassError>();
			
			m_intCurrentRecord = - 1;
			
			m_intMaxRecord = - 1;
			
			m_strAppData = "";
			
			// The name is read once here, so every record added later carries the same name.
			m_strAppData = My.MyProject.Application.Info.ProductName;
		}
	}
	
}
