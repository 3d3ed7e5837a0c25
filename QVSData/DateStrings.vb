Imports System.Globalization

''' <summary>
''' Converts dates held as text and does arithmetic on them. Parts are read by position
''' according to DSDateFormatEnum. Parse failures do not throw: they come back as -1 for day or
''' month and 99999 for year, so callers must test for those values.
''' </summary>
Public Class DateStrings

	''' <summary>
	''' Default input and output format for every overload that takes none.
	''' </summary>
	Private m_dsdenumDateFormat As DSDateFormatEnum = DSDateFormatEnum.dfZuluFormatFull
	''' <summary>
	''' Split character for the SysSep formats and for dsYear, dsYear2D and the ODFD-based
	''' callers. With the Zulu default it must stay "-" for those to find 2024, 03 and 05.
	''' </summary>
	Private m_charDateSep As Char = "-"c
	Private m_charTimeSep As Char = ":"c
	''' <summary>
	''' Set by the parsing and arithmetic helpers. Some methods never clear it, so it holds
	''' whatever the most recent writer on this instance left.
	''' </summary>
	Private m_strErrorMessage As String = ""


#Region "Property section"
	Public Function LastErrorMessage() As String

		Return m_strErrorMessage

	End Function

	Public Property dsDateSeparator() As Char
		Get
			dsDateSeparator = m_charDateSep
		End Get

		Set(value As Char)
			If value > "" Then m_charDateSep = value
		End Set
	End Property

	Public Property dsTimeSeparator() As Char
		Get
			dsTimeSeparator = m_charTimeSep
		End Get
		Set(value As Char)
			' Chr(0) is refused and the previous separator kept, since elsewhere Chr(0) means
			' no separator was given.
			If value > Chr(0) Then
				m_charTimeSep = value
			End If
		End Set
	End Property

	Public Property dsDateFormatIndicator() As DSDateFormatEnum
		Get
			dsDateFormatIndicator = m_dsdenumDateFormat
		End Get

		Set(value As DSDateFormatEnum)
			m_dsdenumDateFormat = value
		End Set
	End Property
#End Region


#Region "Date Math section"

	''' <summary>
	''' Works on fixed positions of a yyyy-MM-ddTHH:mm:ss string: the hour is at 11, the minute
	''' at 14, and everything from 17 on is kept. IncomingDay holds the minute. Only counts
	''' below 61 are applied; otherwise the input comes back unchanged.
	''' </summary>
	Public Function QVSDAddMinutes(ByVal IncomingDate As String,
								 ByVal NumOfMinutes As Double) As String


		Dim IncomingDayStr As String = ""
		Dim IncomingHourStr As String = ""
		Dim IncomingDay As Double = 0.0
		Dim IncomingHour As Double = 0.0

		QVSDAddMinutes = ""

		If NumOfMinutes < 61 Then

			IncomingDayStr = IncomingDate.Substring(14, 2)
			IncomingDay = Val(IncomingDayStr) + NumOfMinutes

			' At most one carry into the hour is done. Example: 23:50 plus 15 gives minute 65,
			' which becomes 05 with hour 24, rolling to 00 on the next day. So
			' 2024-03-05T23:50:00 becomes 2024-03-06T00:05:00.
			If IncomingDay > 59 Then
				IncomingDay = IncomingDay - 60
				IncomingHourStr = IncomingDate.Substring(11, 2)
				IncomingHour = Val(IncomingHourStr) + 1

				If IncomingHour < 24 Then
					QVSDAddMinutes = IncomingDate.Substring(0, 11) &
						Format(IncomingHour, "00") & ":" &
						Format(IncomingDay, "00") & ":" &
						IncomingDate.Substring(17)
				Else
					IncomingHour = IncomingHour - 24
					' DateValue parses the first 10 characters. The result is written with a T
					' separator whatever character the input had at position 10.
					Dim WorkingDate As Date = DateValue(IncomingDate.Substring(0, 10)).AddDays(1)
					QVSDAddMinutes = WorkingDate.ToString("yyyy-MM-dd") & "T" &
						Format(IncomingHour, "00") & ":" &
						Format(IncomingDay, "00") & ":" &
						IncomingDate.Substring(17)
				End If
			Else
				QVSDAddMinutes = IncomingDate.Substring(0, 14) &
					Format(IncomingDay, "00") & ":" &
					IncomingDate.Substring(17)
			End If
		End If

		' Any path that built nothing, including a NumOfMinutes of 61 or more, returns the
		' input as it was.
		If QVSDAddMinutes.Trim = "" Then
			QVSDAddMinutes = IncomingDate
		End If

	End Function

	''' <summary>
	''' Keeps everything from position 11 as the time and shifts only the date. There is no Try
	''' here, so inputs under 11 characters throw ArgumentOutOfRangeException to the caller. A
	''' fractional NumOfDays moves the date by whole days only: 1.5 on 2024-03-05 gives
	''' 2024-03-06 with the original time kept.
	''' </summary>
	Public Function QVSDAddDays(ByVal IncomingDate As String,
								ByVal NumOfDays As Double) As String

		Dim IncomingTimeStr As String = ""
		Dim WorkingDate As Date

		QVSDAddDays = ""

		IncomingTimeStr = IncomingDate.Substring(11)

		WorkingDate = DateValue(IncomingDate.Substring(0, 10))
		WorkingDate = WorkingDate.AddDays(NumOfDays)

		QVSDAddDays = WorkingDate.ToString("yyyy-MM-dd") & "T" & IncomingTimeStr

	End Function

	Public Function dsAddDaysToDate(ByVal DateAsString As String,
									ByVal NumberOfDays As Integer) _
									As String

		'~ Adds a specific number of days to a given date - the date can be in any supported format
		'~ and the response is also in an internal format depending on the class's DefaultDateFormat
		'~ property

		Return ADTD(DateAsString,
					NumberOfDays,
					m_dsdenumDateFormat,
					m_dsdenumDateFormat)

	End Function


	Public Function dsAddDaysToDate(ByVal DateAsString As String,
									ByVal NumberOfDays As Integer,
									ByVal IncomingDateFormat As DSDateFormatEnum) _
									As String

		'~ Adds a specific number of days to a given date - the date can be in any supported format
		'~ and the response is also in an internal format depending on the class's DefaultDateFormat
		'~ property

		Return ADTD(DateAsString,
					NumberOfDays,
					IncomingDateFormat,
					m_dsdenumDateFormat)


	End Function

	Public Function dsAddDaysToDate(ByVal DateAsString As String,
									ByVal NumberOfDays As Integer,
									ByVal IncomingDateFormat As DSDateFormatEnum,
									ByVal ReturnDateFormat As DSDateFormatEnum) _
									As String

		'~ Adds a specific number of days to a given date - the date can be in any supported format
		'~ and the response is also in an internal format depending on the class's DefaultDateFormat
		'~ property

		Return ADTD(DateAsString,
					NumberOfDays,
					IncomingDateFormat,
					ReturnDateFormat)


	End Function

	''' <summary>
	''' Adds or subtracts whole days by walking month lengths by hand rather than using Date
	''' arithmetic. Throughout the loops, NumDays counts the days still to move from the current
	''' DaySegment. Errors caught here return "" and set LastErrorMessage.
	''' </summary>
	Private Function ADTD(ByVal DAS As String, '~ Date as string
						  ByVal NumOfD As Integer,
						  ByVal InDateFmt As DSDateFormatEnum,
						  ByVal OutDateFmt As DSDateFormatEnum) _
						  As String
		Dim DaySegment As Integer = 0		'~ Days 
		Dim DaysInMonth As Integer = 0
		Dim MonthSegment As Integer = 0		'~ Months
		Dim YearSegment As Integer	'~ Year
		Dim NumDays As Integer	'~ The number of days to add
		Dim AddLoop As Integer	'~ Generic loop control variable
		Dim WholeMonths As Integer	'~ The number of whole months the days add-on implies
		Dim AddDays As Boolean = True	'~ Flag showing that trhe amended date is later than today's (true) or earlier (false)
		Dim MonthFixed As Boolean = True	'~ Flag showing if the day-adjustment for a month change is still required

		ADTD = ""
		DaySegment = 0
		MonthSegment = 0
		YearSegment = 0
		' Math.Abs throws OverflowException for Integer.MinValue. This line sits before the
		' Try, so that case reaches the caller instead of LastErrorMessage.
		NumDays = Math.Abs(NumOfD)
		AddDays = True
		MonthFixed = True

		m_strErrorMessage = ""

		Try

			'~ Convert NumOfDays to a postive value for easier handling
			If System.Math.Sign(NumOfD) < 0 Then
				AddDays = False
			End If

			'~ Serialise date
			dsSerialiseDate(DAS,
							DaySegment,
							MonthSegment,
							YearSegment,
							InDateFmt)
			' Subtraction: a result still above 0 stays in the month, so 15 minus 14 gives day
			' 1. Anything reaching day 0 or below walks back one month at a time.
			If Not AddDays Then
				'~ Subtracting days from the date passed - need to check if month boundary is ever crossed

				If (DaySegment - NumDays) > 0 Then

					'~ Whole month is not crossed - no month changes needed - just subtract them
					DaySegment = DaySegment - NumDays
				Else
					'~ Subtracting days from the date passed would make it earlier than 1st of the month - MONTH CHECK
					While NumDays > 0

						' Spending DaySegment days lands on the last day of the previous
						' month, whose length is set below. Example: 5 March minus 10 spends 5
						' to reach 28 February in a common year, leaving 5; then 28 - 5 gives
						' 23 February.
						If DaySegment <= NumDays Then
							NumDays = NumDays - DaySegment

							MonthSegment -= 1	'~ Reduce the month by 1

							' The wrap must run before the Select below, which has no case for
							' month 0.
							If MonthSegment = 0 Then
								MonthSegment = 12	'~ Turn month from January to December
								YearSegment = YearSegment - 1	'~ go back to previous year
							End If

							'~ Check the number of days in the new month
							Select Case MonthSegment
								Case 1, 3, 5, 7, 8, 10, 12
									DaySegment = 31
								Case 2	'~ February - check for leap years
									If dsIsLeapYear(YearSegment) Then
										DaySegment = 29
									Else
										DaySegment = 28
									End If
								Case 4, 6, 9, 11
									DaySegment = 30
							End Select
						Else
							DaySegment = DaySegment - NumDays
							NumDays = 0
						End If

					End While

				End If

			Else
				'~ Adding days to the date passed - need to check if monthb boundary is ever crossed
				'~ First check if crossing a possible month boundary is posible
				'~ e.g. adding 7 days to the 22 of the month is not, adding 7days to the 29 of the month is
				Select Case MonthSegment
					Case 1, 3, 5, 7, 8, 10, 12
						If (DaySegment + NumDays) <= 31 Then
							'~ No month boundary cross possible - so just addd it
							DaySegment = DaySegment + NumDays
							MonthFixed = False
						End If
					Case 2
						If Not dsIsLeapYear(YearSegment) Then
							'~ Not a leap year
							If (DaySegment + NumDays) <= 28 Then
								'~ No month boundary cross possible - so just addd it
								DaySegment = DaySegment + NumDays
								MonthFixed = False
							End If
						Else
							'~ Leap year
							If (DaySegment + NumDays) <= 29 Then
								'~ No month boundary cross possible - so just addd it
								DaySegment = DaySegment + NumDays
								MonthFixed = False
							End If

						End If
					Case 4, 6, 9, 11
						If (DaySegment + NumDays) <= 30 Then
							'~ No month boundary cross possible - so just addd it
							DaySegment = DaySegment + NumDays
							MonthFixed = False
						End If
				End Select

				' MonthFixed is still True only when the sum runs past the current month's
				' length. Clearing it above means the day was already added in place and
				' nothing more is needed.
				If MonthFixed Then

					'~ Month add-crossing possibility exists 	- MONTH CROSS CHECK
					While NumDays > 0

						' This test uses 31 for every month. Sums up to 31 in a shorter month
						' go to the Else branch, which rolls the excess into the next month
						' once. Example: 28 April plus 3 gives 31, which that branch turns
						' into 1 May.
						If DaySegment + NumDays > 31 Then
							'~ One or more month break may be crossed
							If DaySegment > 1 Then
								'~ Our date starts in the month - not just after a month break

								'~ Get the total number of days for this month
								Select Case MonthSegment
									Case 1, 3, 5, 7, 8, 10, 12
										' The days needed to reach the 1st of the next month
										' are (month length - DaySegment + 1). Example: 29
										' January plus 7 spends 3 to reach 1 February, leaving
										' 4, so the next pass gives 5 February.
										NumDays = NumDays - (31 - DaySegment + 1)
									Case 2	'~ February - check for leap years
										If Not dsIsLeapYear(YearSegment) Then
											NumDays = NumDays - (28 - DaySegment + 1)
										Else
											NumDays = NumDays - (29 - DaySegment + 1)
										End If
									Case 4, 6, 9, 11
										NumDays = NumDays - (30 - DaySegment + 1)
								End Select
								' From here NumDays counts days after the 1st, which the
								' DaySegment = 1 branch below relies on.
								DaySegment = 1

								MonthSegment += 1	'~ Increase the month by 1

								If MonthSegment = 13 Then
									MonthSegment = 1	'~ Turn month from December to January
									YearSegment += 1	'~ go forward to next year
								End If

							Else
								'~ Our day falls dead on the 1st (ie DaySegment = 1) and we need to add a whole month here

								'~ Get the total number of days of this month
								Select Case MonthSegment
									' Starting on the 1st, a full month length moves to the
									' 1st of the next month. Example: 1 February plus 40 in a
									' common year subtracts 28, reaching 1 March with 12 left,
									' and ends on 13 March.
									Case 1, 3, 5, 7, 8, 10, 12
										NumDays = NumDays - 31
									Case 2	'~ February - check for leap years
										If Not dsIsLeapYear(YearSegment) Then
											NumDays = NumDays - 28
										Else
											NumDays = NumDays - 29
										End If
									Case 4, 6, 9, 11
										NumDays -= 30
								End Select
								MonthSegment += 1	'~ Increase the month by 1

								If MonthSegment = 13 Then
									MonthSegment = 1	'~ Turn month from December to January
									YearSegment += 1	'~ go forward to next year
								End If

							End If
						Else

							' The remaining days fit within 31, so at most one further roll
							' into the next month is needed. The Exit While after the Select
							' ends the loop either way.
							DaySegment = DaySegment + NumDays

							'~ We can simply age the day parameter here
							'~ Must also check if the new daySegment has reached a month boundary - if so then re-adjust 
							Select Case MonthSegment
								Case 1, 3, 5, 7, 8, 10, 12
									If DaySegment <= 31 Then
										Exit While
									Else
										DaySegment -= 31
										MonthSegment += 1	'~ Increase the month by 1
										'~ From December into January
										If MonthSegment = 13 Then
											MonthSegment = 1	'~ Turn month from December to January
											YearSegment += 1	'~ go forward to next year
										End If
									End If

								Case 2	'~ February - check for leap years
									If Not dsIsLeapYear(YearSegment) Then
										'~ Not a leap year
										If DaySegment > 28 Then
											DaySegment -= 28
											MonthSegment += 1	'~ Increase the month by 1
											'~ From December into January
											If MonthSegment = 13 Then
												MonthSegment = 1	'~ Turn month from December to January
												YearSegment += 1	'~ go forward to next year
											End If
										Else
											Exit While
										End If
									Else
										'~ Leap year
										If DaySegment > 29 Then
											DaySegment -= 29
											MonthSegment += 1	'~ Increase the month by 1
											'~ From December into January
											If MonthSegment = 13 Then
												MonthSegment = 1	'~ Turn month from December to January
												YearSegment += 1	'~ go forward to next year
											End If
										End If
									End If
								Case 4, 6, 9, 11
									If DaySegment > 30 Then
										DaySegment = DaySegment - 30
										MonthSegment += 1	'~ Increase the month by 1
										'~ From December into January
										If MonthSegment = 13 Then
											MonthSegment = 1	'~ Turn month from December to January
											YearSegment += 1	'~ go forward to next year
										End If

									End If
								Case Else
							End Select
							' Every path through the Else branch leaves the loop here, so the
							' loop does not rely on NumDays reaching 0.
							Exit While
						End If
					End While	'~ MONTH CROSS CHECK
				End If
			End If

			' The time from the input is not carried into the result. Zulu output always ends
			' in T00:00:00.000Z.
			ADTD = dsFormattedDateFromElements(YearSegment, MonthSegment, DaySegment, OutDateFmt)

		Catch ex As Exception

			ADTD = ""

			m_strErrorMessage = ex.Message

		End Try

	End Function

	Public Function dsAddQuartersToDate(ByVal DateAsString As String,
									ByVal NumberOfQuarters As Integer) As String

		'~ Adds a specific number of Quarters to a given date - the date can be in any supported format
		'~ and the response is also in an internal format depending on the class's DefaultDateFormat
		'~ property

		Dim NewNumberOfMonths As Integer = 0

		' With VB's default overflow checking, more than 715827882 quarters either way throws
		' OverflowException. This multiplication is outside AMTD's Try, so the exception
		' reaches the caller.
		NewNumberOfMonths = NumberOfQuarters * 3

		Return AMTD(DateAsString,
					NewNumberOfMonths,
					m_dsdenumDateFormat,
					m_dsdenumDateFormat)


	End Function

	Public Function dsAddQuartersToDate(ByVal DateAsString As String,
									ByVal NumberOfQuarters As Integer,
									ByVal IncomingDateFormat As DSDateFormatEnum) As String

		'~ Adds a specific number of Quarters to a given date - the date can be in any supported format
		'~ and the response is also in an internal format depending on the class's DefaultDateFormat
		'~ property

		Dim NewNumberOfMonths As Integer = 0

		NewNumberOfMonths = NumberOfQuarters * 3

		Return AMTD(DateAsString,
					NewNumberOfMonths,
					IncomingDateFormat,
					m_dsdenumDateFormat)

	End Function

	Public Function dsAddQuartersToDate(ByVal DateAsString As String,
									ByVal NumberOfQuarters As Integer,
									ByVal IncomingDateFormat As DSDateFormatEnum,
									ByVal ReturnDateFormat As DSDateFormatEnum) As String

		'~ Adds a specific number of Quarters to a given date - the date can be in any supported format
		'~ and the response is also in an internal format depending on the class's DefaultDateFormat
		'~ property

		Dim NewNumberOfMonths As Integer = 0

		NewNumberOfMonths = NumberOfQuarters * 3

		Return AMTD(DateAsString,
					NewNumberOfMonths,
					IncomingDateFormat,
					ReturnDateFormat)

	End Function

	Public Function dsAddMonthsToDate(ByVal DateAsString As String,
									ByVal NumberOfMonths As Integer) As String

		'~ Adds a specific number of months to a given date - the date can be in any supported format
		'~ and the response is also in an internal format depending on the class's DefaultDateFormat
		'~ property


		Return AMTD(DateAsString,
						NumberOfMonths,
						m_dsdenumDateFormat,
						m_dsdenumDateFormat)


	End Function

	Public Function dsAddMonthsToDate(ByVal DateAsString As String,
									ByVal NumberOfMonths As Integer,
									ByVal IncomingDateFormat As DSDateFormatEnum) As String

		'~ Adds a specific number of months to a given date - the date can be in any supported format
		'~ and the response is also in an internal format depending on the class's DefaultDateFormat
		'~ property


		Return AMTD(DateAsString,
						NumberOfMonths,
						IncomingDateFormat,
						m_dsdenumDateFormat)

	End Function

	Public Function dsAddMonthsToDate(ByVal DateAsString As String,
									ByVal NumberOfMonths As Integer,
									ByVal IncomingDateFormat As DSDateFormatEnum,
									ByVal ReturnDateFormat As DSDateFormatEnum) As String

		'~ Adds a specific number of months to a given date - the date can be in any supported format
		'~ and the response is also in an internal format depending on the class's DefaultDateFormat
		'~ property

		Return AMTD(DateAsString,
						NumberOfMonths,
						IncomingDateFormat,
						ReturnDateFormat)


	End Function

	''' <summary>
	''' Steps the month one at a time, wrapping 12 to 1 and 0 to 12 and adjusting the year. The
	''' day is kept within the new month, so 31 January 2024 plus one month gives 29 February.
	''' </summary>
	Private Function AMTD(ByVal DAS As String, '~ Date as string
						  ByVal NOM As Integer,
						  ByVal InDateFmt As DSDateFormatEnum,
						  ByVal OutDateFmt As DSDateFormatEnum) _
						  As String
		Dim DateSerial As String = ""
		Dim DaySegment As Integer
		Dim MonthSegment As Integer
		Dim YearSegment As Integer
		Dim MonthCount As Integer
		Dim YearCount As Integer

		m_strErrorMessage = ""

		Try

			DaySegment = 0
			MonthSegment = 0
			YearSegment = 0

			'~ Serialise the date
			dsSerialiseDate(DAS,
							DaySegment,
							MonthSegment,
							YearSegment,
							InDateFmt)

			'~ Convert NumOfDays to a postive value for easier handling
			If System.Math.Sign(NOM) < 0 Then

				'~ Process one month at a time and adjust the month and year numbers closest to
				'~ them proper boundary if required
				For MonthCount = 1 To Math.Abs(NOM)
					MonthSegment -= 1
					If MonthSegment = 0 Then
						YearSegment -= 1
						MonthSegment = 12
					End If
				Next

			Else

				'~ Process one month at a time and adjust the month and year numbers closest to
				'~ them proper boundary if required
				For YearCount = 1 To Math.Abs(NOM)
					MonthSegment += 1
					If MonthSegment = 13 Then
						YearSegment += 1
						MonthSegment = 1
					End If
				Next
			End If

			DaySegment = Math.Min(DaySegment, Date.DaysInMonth(YearSegment, MonthSegment))
			DateSerial = dsFormattedDateFromElements(YearSegment,
													 MonthSegment,
													 DaySegment,
													 OutDateFmt)

		Catch ex As Exception

			DateSerial = ""

			m_strErrorMessage = ex.Message

		End Try

		Return DateSerial

	End Function

	Public Function dsAddWeeksToDate(ByVal DAS As String, '~ Date as string
									 ByVal NumberOfWeeks As Integer) As String


		Return AWTD(DAS,
					NumberOfWeeks,
					m_dsdenumDateFormat,
					m_dsdenumDateFormat)

	End Function

	Public Function dsAddWeeksToDate(ByVal DAS As String, '~ Date as string
								   ByVal NumberOfWeeks As Integer,
								   ByVal InDateFmt As DSDateFormatEnum) As String

		Return AWTD(DAS,
					NumberOfWeeks,
					InDateFmt,
					m_dsdenumDateFormat)

	End Function

	Public Function dsAddWeeksToDate(ByVal DAS As String, '~ Date as string
							   ByVal NumberOfWeeks As Integer,
								   ByVal InDateFmt As DSDateFormatEnum,
								   ByVal OutDateFmt As DSDateFormatEnum) As String


		Return AWTD(DAS,
					NumberOfWeeks,
					InDateFmt,
					OutDateFmt)

	End Function


	''' <summary>
	''' Goes through a Date, so the result is always a real calendar date. DateSerial rolls
	''' out-of-range month and day values into neighbouring months. Calendar.AddWeeks throws
	''' outside the Date range, and the Catch turns that into an empty string.
	''' </summary>
	Private Function AWTD(ByVal DAS As String, '~ Date as string
					   ByVal NumWks As Integer,
						  ByVal InDateFmt As DSDateFormatEnum,
						  ByVal OutDateFmt As DSDateFormatEnum) As String
		Dim ReturnString As String = ""
		Dim BaseDate As Date
		Dim NewDate As Date
		Dim DateCalc As Calendar
		Dim DaySegment As Integer
		Dim MonthSegment As Integer
		Dim YearSegment As Integer

		BaseDate = Nothing
		NewDate = Nothing
		DateCalc = CultureInfo.InvariantCulture.Calendar
		m_strErrorMessage = ""

		Try
			DaySegment = 0
			MonthSegment = 0
			YearSegment = 0

			'~ Serialise the date
			dsSerialiseDate(DAS,
							DaySegment,
							MonthSegment,
							YearSegment,
							InDateFmt)
			BaseDate = DateSerial(YearSegment,
								  MonthSegment,
								  DaySegment)
			' AddWeeks accepts negative counts, so both branches make the same call.
			If Math.Sign(NumWks) < 0 Then
				'~ We need to add a negative number of weeks to a date
				'~ Subtract instead
				NewDate = DateCalc.AddWeeks(BaseDate,
										    NumWks)

			Else
				NewDate = DateCalc.AddWeeks(BaseDate,
											NumWks)
			End If

			YearSegment = Year(NewDate)
			MonthSegment = Month(NewDate)
			DaySegment = DateAndTime.Day(NewDate)

			ReturnString = dsFormattedDateFromElements(YearSegment,
													   MonthSegment,
													   DaySegment,
													   OutDateFmt)

		Catch ex As Exception
			ReturnString = ""
			m_strErrorMessage = ex.Message
		End Try

		Return ReturnString

	End Function
	Public Function dsAddYearsToDate(ByVal DateAsString As String,
								   ByVal NumberOfYears As Integer) As String

		Return AYTD(DateAsString,
					NumberOfYears,
					m_dsdenumDateFormat,
					m_dsdenumDateFormat)

	End Function

	Public Function dsAddYearsToDate(ByVal DateAsString As String,
								   ByVal NumberOfYears As Integer,
								   ByVal IncomingDateFormat As DSDateFormatEnum) As String

		Return AYTD(DateAsString,
					NumberOfYears,
					IncomingDateFormat,
					m_dsdenumDateFormat)

	End Function
	Public Function dsAddYearsToDate(ByVal DateAsString As String,
								   ByVal NumberOfYears As Integer,
								   ByVal IncomingDateFormat As DSDateFormatEnum,
								   ByVal ReturnDateFormat As DSDateFormatEnum) As String

		Return AYTD(DateAsString,
					NumberOfYears,
					IncomingDateFormat,
					ReturnDateFormat)

	End Function
	''' <summary>
	''' There is no Try here: exceptions reach the caller and LastErrorMessage is not touched.
	''' Day and month are carried over, but 29 February landing in a year that is not a leap
	''' year becomes 28 February.
	''' </summary>
	Private Function AYTD(ByVal DAS As String, '~ Date as string
					   ByVal NOY As Integer,
						  ByVal InDateFmt As DSDateFormatEnum,
						  ByVal OutDateFmt As DSDateFormatEnum) As String
		Dim DateSerial As String = ""
		Dim NewDateString As String = ""
		Dim DaySegment As Integer
		Dim MonthSegment As Integer
		Dim YearSegment As Integer

		DaySegment = 0
		MonthSegment = 0
		YearSegment = 0

		'~ Serialise the date
		dsSerialiseDate(DAS,
						DaySegment,
						MonthSegment,
						YearSegment,
						InDateFmt)

		If Math.Sign(NOY) < 0 Then
			YearSegment = YearSegment - Math.Abs(NOY)
		Else
			YearSegment = YearSegment + NOY
		End If

		If MonthSegment = 2 AndAlso DaySegment = 29 AndAlso Not Date.IsLeapYear(YearSegment) Then DaySegment = 28
		DateSerial = dsFormattedDateFromElements(YearSegment,
													 MonthSegment,
													 DaySegment,
													 OutDateFmt)

		Return DateSerial

	End Function

#End Region

#Region "Date and time general information section"
	''' <summary>
	''' Uses the invariant Gregorian calendar, so year, month and day are Gregorian whatever
	''' calendar the current culture uses.
	''' </summary>
	Public Function dsToday() As String

		'~ Returns today's date in the default date format

		Dim DateCalc As Calendar

		DateCalc = CultureInfo.InvariantCulture.Calendar

		Return dsFormattedDateFromElements(DateCalc.GetYear(Now),
										DateCalc.GetMonth(Now),
										DateCalc.GetDayOfMonth(Now))

	End Function

	Public Function dsToday(ByVal ReturnFormat As DSDateFormatEnum) As String

		'~ Returns today's date in the given format

		Dim DateCalc As Calendar

		DateCalc = CultureInfo.InvariantCulture.Calendar

		Return dsFormattedDateFromElements(DateCalc.GetYear(Now),
										DateCalc.GetMonth(Now),
										DateCalc.GetDayOfMonth(Now),
										ReturnFormat)
	End Function

	''' <summary>
	''' In a .NET custom format, ':' is the current culture's time separator, and HH is the
	''' 24-hour clock. dsTimeIsDifferent splits on a literal colon.
	''' </summary>
	Public Function dsTimeNow() As String

		Return Now.ToString("HH:mm:ss")

	End Function

#End Region

#Region "Date comparison section"
	''' <summary>
	''' Date1 is compared with dsToday, both in the class default format. False is also returned
	''' when DIESL fails with -2, so check LastErrorMessage.
	''' </summary>
	Public Function dsDateIsSame(ByVal Date1 As String) As Boolean
		'~ Checks if the argument is the same as todays date (the day not time)

		Dim ReturnVal As Boolean = False
		Dim ReturnInt As Integer = -2

		ReturnInt = DIESL(Date1,
						  dsToday,
						  m_dsdenumDateFormat,
						  m_dsdenumDateFormat)

		If ReturnInt = 0 Then
			ReturnVal = True
		Else
			ReturnVal = False
		End If

		Return ReturnVal

	End Function
	Public Function dsDateIsSame(ByVal Date1 As String,
								 ByVal Date2 As String) As Boolean

		'~ Checks if the two arguments represent the same date

		Dim ReturnVal As Boolean = False
		Dim ReturnInt As Integer = -2

		ReturnInt = DIESL(Date1,
						  Date2,
						  m_dsdenumDateFormat,
						  m_dsdenumDateFormat)

		If ReturnInt = 0 Then
			ReturnVal = True
		Else
			ReturnVal = False
		End If

		Return ReturnVal

	End Function

	Public Function dsDateIsSame(ByVal Date1 As String,
								 ByVal Date2 As String,
								 ByVal Date1Format As DSDateFormatEnum) As Boolean


		Dim ReturnVal As Boolean = False
		Dim ReturnInt As Integer = -2

		ReturnInt = DIESL(Date1,
						  Date2,
						  Date1Format,
						  m_dsdenumDateFormat)

		If ReturnInt = 0 Then
			ReturnVal = True
		Else
			ReturnVal = False
		End If

		Return ReturnVal

	End Function

	Public Function dsDateIsSame(ByVal Date1 As String,
								 ByVal Date2 As String,
								 ByVal Date1Format As DSDateFormatEnum,
								 ByVal Date2Format As DSDateFormatEnum) _
								 As Boolean

		Dim ReturnVal As Boolean = False
		Dim ReturnInt As Integer = -2

		ReturnInt = DIESL(Date1,
						  Date2,
						  Date1Format,
						  Date2Format)

		If ReturnInt = 0 Then
			ReturnVal = True
		Else
			ReturnVal = False
		End If

		Return ReturnVal

	End Function


	''' <summary>
	''' Only -1 gives True; an error (-2) also gives False.
	''' </summary>
	Public Function dsDateIsEarlier(ByVal Date1 As String) As Boolean

		Dim ReturnVal As Boolean = False
		Dim ReturnInt As Integer = -2

		ReturnInt = DIESL(Date1,
						  dsToday,
						  m_dsdenumDateFormat,
						  m_dsdenumDateFormat)

		If ReturnInt = -1 Then
			ReturnVal = True
		Else
			ReturnVal = False
		End If

		Return ReturnVal

	End Function

	Public Function dsDateIsEarlier(ByVal Date1 As String,
									ByVal Date2 As String) As Boolean

		Dim ReturnVal As Boolean = False
		Dim ReturnInt As Integer = -2

		ReturnInt = DIESL(Date1,
						  Date2,
						  m_dsdenumDateFormat,
						  m_dsdenumDateFormat)

		If ReturnInt = -1 Then
			ReturnVal = True
		Else
			ReturnVal = False
		End If

		Return ReturnVal

	End Function

	Public Function dsDateIsEarlier(ByVal Date1 As String,
									ByVal Date2 As String,
									ByVal Date1Format As DSDateFormatEnum) As Boolean

		Dim ReturnVal As Boolean = False
		Dim ReturnInt As Integer = -2

		ReturnInt = DIESL(Date1,
						  Date2,
						  Date1Format,
						  m_dsdenumDateFormat)

		If ReturnInt = -1 Then
			ReturnVal = True
		Else
			ReturnVal = False
		End If

		Return ReturnVal

	End Function

	Public Function dsDateIsEarlier(ByVal Date1 As String,
									ByVal Date2 As String,
									ByVal Date1Format As DSDateFormatEnum,
									ByVal Date2Format As DSDateFormatEnum) _
									As Boolean

		Dim ReturnVal As Boolean = False
		Dim ReturnInt As Integer = -2

		ReturnInt = DIESL(Date1,
						  Date2,
						  Date1Format,
						  Date2Format)

		If ReturnInt = -1 Then
			ReturnVal = True
		Else
			ReturnVal = False
		End If

		Return ReturnVal

	End Function

	Public Function dsDateIsLater(ByVal Date1 As String) As Boolean

		Dim ReturnVal As Boolean = False
		Dim ReturnInt As Integer = -2

		ReturnInt = DIESL(Date1,
						  dsToday,
						  m_dsdenumDateFormat,
						  m_dsdenumDateFormat)

		If ReturnInt = 1 Then
			ReturnVal = True
		Else
			ReturnVal = False
		End If

		Return ReturnVal

	End Function
	Public Function dsDateIsLater(ByVal Date1 As String,
								  ByVal Date2 As String) As Boolean

		Dim ReturnVal As Boolean = False
		Dim ReturnInt As Integer = -2

		ReturnInt = DIESL(Date1,
						  Date2,
						  m_dsdenumDateFormat,
						  m_dsdenumDateFormat)

		If ReturnInt = 1 Then
			ReturnVal = True
		Else
			ReturnVal = False
		End If

		Return ReturnVal

	End Function
	Public Function dsDateIsLater(ByVal Date1 As String,
								  ByVal Date2 As String,
								  ByVal Date1Format As DSDateFormatEnum) As Boolean

		Dim ReturnVal As Boolean = False
		Dim ReturnInt As Integer = -2

		ReturnInt = DIESL(Date1,
						  Date2,
						  Date1Format,
						  m_dsdenumDateFormat)

		If ReturnInt = 1 Then
			ReturnVal = True
		Else
			ReturnVal = False
		End If

		Return ReturnVal

	End Function
	Public Function dsDateIsLater(ByVal Date1 As String,
								  ByVal Date2 As String,
								  ByVal Date1Format As DSDateFormatEnum,
								  ByVal Date2Format As DSDateFormatEnum) As Boolean

		Dim ReturnVal As Boolean = False
		Dim ReturnInt As Integer = -2

		ReturnInt = DIESL(Date1,
						  Date2,
						  Date1Format,
						  Date2Format)

		If ReturnInt = 1 Then
			ReturnVal = True
		Else
			ReturnVal = False
		End If

		Return ReturnVal

	End Function

	Public Function dsDateIsDifferent(ByVal Date1 As String) As Integer
		'~ Returns difference between given date and TODAY
		'~ Returns 0 if the two are IsSame
		'~ Returns -1 if Date1 is IsEarlier than Date2
		'~ Returns 1 if Date1 IsLater than date2
		'~ If error occured it returns -2 - use the  LastErrorMessage to check the nature of the problem from outside this class
		Dim ReturnVal As Integer = -2

		ReturnVal = DIESL(Date1,
						  dsToday,
						  m_dsdenumDateFormat,
						  m_dsdenumDateFormat)

		Return ReturnVal

	End Function
	Public Function dsDateIsDifferent(ByVal Date1 As String,
									  ByVal Date2 As String) As Integer
		'~ Returns difference between Date1 and Date2
		'~ Returns 0 if the two are IsSame
		'~ Returns -1 if Date1 is IsEarlier than Date2
		'~ Returns 1 if Date1 IsLater than date2
		'~ If error occured it returns -2 - use the  LastErrorMessage to check the nature of the problem from outside this class
		Dim ReturnVal As Integer = -2

		ReturnVal = DIESL(Date1,
						  Date2,
						  m_dsdenumDateFormat,
						  m_dsdenumDateFormat)

		Return ReturnVal

	End Function

	Public Function dsDateIsDifferent(ByVal Date1 As String,
									  ByVal Date2 As String,
									  ByVal Date1Format As DSDateFormatEnum) As Integer
		'~ Returns difference between Date1 and Date2
		'~ Returns 0 if the two are IsSame
		'~ Returns -1 if Date1 is IsEarlier than Date2
		'~ Returns 1 if Date1 IsLater than date2
		'~ If error occured it returns -2 - use the  LastErrorMessage to check the nature of the problem from outside this class
		Dim ReturnVal As Integer = -2

		ReturnVal = DIESL(Date1,
						  Date2,
						  Date1Format,
						  m_dsdenumDateFormat)

		Return ReturnVal

	End Function

	Public Function dsDateIsDifferent(ByVal Date1 As String,
									  ByVal Date2 As String,
									  ByVal Date1Format As DSDateFormatEnum,
									  ByVal Date2Format As DSDateFormatEnum) _
									  As Integer
		'~ Returns difference between Date1 and Date2
		'~ Returns 0 if the two are IsSame
		'~ Returns -1 if Date1 is IsEarlier than Date2
		'~ Returns 1 if Date1 IsLater than date2
		'~ If error occured it returns -2 - use the  LastErrorMessage to check the nature of the problem from outside this class
		Dim ReturnVal As Integer = -2

		ReturnVal = DIESL(Date1,
						  Date2,
						  Date1Format,
						  Date2Format)

		Return ReturnVal

	End Function

	''' <summary>
	''' Returns -1, 0 or 1 by date only, and any time part is ignored. -2 arises only if
	''' something here throws. The part readers return -1 or 99999 instead of throwing, and
	''' those values are compared like any others.
	''' </summary>
	Private Function DIESL(ByVal D1 As String,
						   ByVal D2 As String,
						   ByVal D1Fmt As DSDateFormatEnum,
						   ByVal D2Fmt As DSDateFormatEnum) _
						   As Integer

		'~ D1 should be  the given or input date
		'~ D2 should be  the reference or control date
		'~ D1Fmt should be  the given or input date format
		'~ D2fmt should be  the reference or control date format
		'~ Function should be  returning -1 ( if D1 is IsEarlier than D2), 0 ( if D1 is IsSame as D2), 1 ( if D1 IsLater than D2)

		Dim D1Day As Integer = 0		'~ Day and other parts for Date1
		Dim D1Month As Integer = 0
		Dim D1Year As Integer = 0
		Dim D2Day As Integer = 0		'~ Day and other parts for Date2
		Dim D2Month As Integer = 0
		Dim D2Year As Integer = 0
		Dim FirstTotal As String = ""
		Dim SecondTotal As String = ""
		Dim ReturnInt As Integer = -2

		Try
			m_strErrorMessage = ""
			dsSerialiseDate(D1,
							D1Day,
							D1Month,
							D1Year,
							D1Fmt)
			dsSerialiseDate(D2,
							D2Day,
							D2Month,
							D2Year,
							D2Fmt)

			' Zero-padded yyyyMMdd makes numeric order match calendar order. Example: 5 March
			' 2024 becomes 20240305, which is below 20240401.
			FirstTotal = Format(D1Year, "0000") &
							 Format(D1Month, "00") &
							 Format(D1Day, "00")
			SecondTotal = Format(D2Year, "0000") &
							Format(D2Month, "00") &
							Format(D2Day, "00")

			If Val(FirstTotal) < Val(SecondTotal) Then
				ReturnInt = -1
			ElseIf Val(FirstTotal) > Val(SecondTotal) Then
				ReturnInt = 1
			Else
				ReturnInt = 0
			End If
		Catch ex As Exception
			ReturnInt = -2
			m_strErrorMessage = ex.Message
		End Try

		Return ReturnInt

	End Function
#End Region

#Region "Time comparison and formatting section"

	''' <summary>
	''' False covers both a different time and a parse error (-2). LastErrorMessage tells them
	''' apart.
	''' </summary>
	Public Function dsTimeIsSame(ByVal Time1 As String,
								 ByVal Time2 As String) As Boolean
		'~ Returns True if the time arguments represent the same time
		'~ Returns False if the time arguments do  no t represent the same time
		Dim ReturnInt As Integer = -2
		Dim IsSame As Boolean = False

		ReturnInt = dsTimeIsDifferent(Time1, Time2)

		If ReturnInt = 0 Then
			IsSame = True
		End If

		Return IsSame

	End Function

	Public Function dsTimeIsLater(ByVal Time1 As String,
								  ByVal Time2 As String) As Boolean
		'~ Returns True if Time1 is IsLater than Time2
		'~ Returns False if Time1 is NOT IsLater than Time2
		Dim ReturnInt As Integer = -2
		Dim IsLater As Boolean = False

		ReturnInt = dsTimeIsDifferent(Time1, Time2)

		If ReturnInt = 1 Then
			IsLater = True
		End If

		Return IsLater

	End Function
	Public Function dsTimeIsEarlier(ByVal Time1 As String,
									ByVal Time2 As String) As Boolean
		'~ Returns True if Time1 is IsEarlier than Time2
		'~ Returns False if Time2 is IsLater or the Same as Time1
		Dim ReturnInt As Integer = -2
		Dim IsEarlier As Boolean = False

		ReturnInt = dsTimeIsDifferent(Time1, Time2)

		If ReturnInt = -1 Then
			IsEarlier = True
		End If

		Return IsEarlier
	End Function

	''' <summary>
	''' Accepts exactly five characters with a colon, padded with :00, or longer strings with a
	''' colon; 9:30 is rejected. Rejections leave the result at -2 and set LastErrorMessage.
	''' </summary>
	Public Function dsTimeIsDifferent(ByVal Time1 As String,
							   ByVal Time2 As String) As Integer
		'~ Takes two times represented by a string argument and compares them
		'~ Returns -1  if Time1 is IsEarlier than Time2
		'~ Returns 0  if Time1 is the Same as Time2
		'~ Returns 1  if Time1 is IsLater than Time2
		'~ If error occured it returns -2  - use the  LastErrorMessage to check the nature of the problem from outside this class

		Dim TimeSeg1() As String
		Dim TimeSeg2() As String
		Dim TimeReturn As Integer
		Dim SingleTime1 As Double = 0
		Dim SingleTime2 As Double = 0

		TimeReturn = -2

		Try
			m_strErrorMessage = ""
			' Example: 09:30 becomes 09:30:00, which is 9 * 3600 + 30 * 60 = 34200 seconds.
			If Time1.Length >= 5 Then
				If Time1.Contains(":") Then
					If Time1.Length = 5 Then Time1 = Time1 & ":00"
					If Time2.Length >= 5 Then
						If Time2.Contains(":") Then
							If Time2.Length = 5 Then Time2 = Time2 & ":00"
							'~ The time arguments seem OK
							'~ Serialise the first one and work out the object individual seconds
							TimeSeg1 = Time1.Split(":"c)
							TimeSeg2 = Time2.Split(":"c)
							' Val reads leading digits only, so a seconds part such as 00.5
							' counts as 0.5. A missing third part throws and is caught as -2.
							SingleTime1 = (Val(TimeSeg1(0)) * 60 * 60) + (Val(TimeSeg1(1)) * 60) + (Val(TimeSeg1(2)))
							SingleTime2 = (Val(TimeSeg2(0)) * 60 * 60) + (Val(TimeSeg2(1)) * 60) + (Val(TimeSeg2(2)))
							If SingleTime1 < SingleTime2 Then
								TimeReturn = -1
							ElseIf SingleTime1 > SingleTime2 Then
								TimeReturn = 1
							Else
								TimeReturn = 0
							End If
						Else
							m_strErrorMessage = "The second time string is not valid"
						End If


					Else
						m_strErrorMessage = "The second time string is not valid"
					End If
				Else
					m_strErrorMessage = "The first time string is not valid"
				End If

			Else
				m_strErrorMessage = "The first time string is not valid"
			End If
		Catch ex As Exception
			TimeReturn = -2
			m_strErrorMessage = ex.Message
		End Try

		Return TimeReturn
	End Function

#End Region

#Region "Ordinal Year day methods"

	''' <summary>
	''' Returns yyddd, such as 24065 for 5 March 2024, or an empty string when ODFD returns -1.
	''' Substring(2) drops the first two year digits and needs a year of at least two digits.
	''' </summary>
	Public Function dsOrdinalYearDate(ByVal DateIn As String) _
									  As String

		Dim OrdinalDayNo As Integer
		Dim YearNo As Integer = 0
		Dim ReturnVal As String = ""

		OrdinalDayNo = 0

		OrdinalDayNo = ODFD(m_dsdenumDateFormat,
							DateIn,
							m_charDateSep,
							YearNo)

		If OrdinalDayNo > -1 Then
			ReturnVal = YearNo.ToString.Substring(2) & Format(OrdinalDayNo, "000")
		End If

		Return ReturnVal

	End Function

	''' <summary>
	''' Returns yyyy.ddd, such as 2024.065, which is the dotted form UODFDC accepts.
	''' </summary>
	Public Function dsOrdinalYearDate(ByVal DateIn As String,
									  ByVal FourDigitDotSepYear As Boolean) _
									  As String

		Dim OrdinalDayNo As Integer
		Dim YearNo As Integer = 0
		Dim ReturnVal As String = ""

		OrdinalDayNo = 0

		OrdinalDayNo = ODFD(m_dsdenumDateFormat,
							DateIn,
							m_charDateSep,
							YearNo)

		If OrdinalDayNo > -1 Then
			ReturnVal = YearNo.ToString & "." & Format(OrdinalDayNo, "000")
		End If

		Return ReturnVal

	End Function


	Public Function dsOrdinalYearDate(ByVal DateFormatIndicator As Integer,
									  ByVal DateIn As String) _
									  As String

		Dim OrdinalDayNo As Integer
		Dim YearNo As Integer = 0
		Dim ReturnVal As String = ""

		OrdinalDayNo = 0

		OrdinalDayNo = ODFD(DateFormatIndicator,
							DateIn,
							m_charDateSep,
							YearNo)

		If OrdinalDayNo > -1 Then
			ReturnVal = YearNo.ToString.Substring(2) & Format(OrdinalDayNo, "000")
		End If

		Return ReturnVal

	End Function

	Public Function dsOrdinalYearDate(ByVal DateFormatIndicator As Integer,
									  ByVal DateIn As String,
									  ByVal DateSep As Char) _
									  As String

		Dim OrdinalDayNo As Integer
		Dim YearNo As Integer = 0
		Dim ReturnVal As String = ""

		OrdinalDayNo = 0

		OrdinalDayNo = ODFD(DateFormatIndicator,
							DateIn,
							DateSep,
							YearNo)

		If OrdinalDayNo > -1 Then
			ReturnVal = YearNo.ToString.Substring(2) & Format(OrdinalDayNo, "000")
		End If

		Return ReturnVal

	End Function

	Public Function dsOrdinalDayFromDate(ByVal DateIn As String) As Integer

		Dim YearNo As Integer = 0

		Return ODFD(m_dsdenumDateFormat,
							DateIn,
							m_charDateSep,
							YearNo)


	End Function
	Public Function dsOrdinalDayFromDate(ByVal DateIn As String,
										 ByVal DateFormatIndicator As DSDateFormatEnum) As Integer

		Dim YearNo As Integer = 0

		Return ODFD(DateFormatIndicator,
							DateIn,
							m_charDateSep,
							YearNo)
	End Function
	Public Function dsOrdinalDayFromDate(ByVal DateIn As String,
										 ByVal DateSep As Char) As Integer

		Dim YearNo As Integer = 0

		Return ODFD(m_dsdenumDateFormat,
							DateIn,
							DateSep,
							YearNo)
	End Function
	''' <summary>
	''' Returns the 1-based day of the year, or -1 if the trimmed input is under 10 characters.
	''' Only the first 10 characters are used, split on DSep, and YearNumber is set ByRef.
	''' Int32.Parse failures throw to the caller. Example: 2024-03-05 gives 31 + 29 + 5 = 65.
	''' </summary>
	Private Function ODFD(ByVal DFIndicator As DSDateFormatEnum,
						  ByVal DIn As String,
						  ByVal DSep As Char,
						  ByRef YearNumber As Integer) _
						  As Integer

		Dim DateSerial As String = ""
		Dim BaseDate() As String
		Dim MonthNumber As Integer = 1
		Dim DayNumber As Integer = 1
		Dim ProceedBit As Boolean = True
		Dim OrdinalNumber As Integer = -1
		Dim LeapFlag As Boolean = False
		Dim MonthCount As Integer = 0

		'~ Check the input date consistency
		If DIn.Trim.Length = 10 Then
			DateSerial = DIn
		ElseIf DIn.Trim.Length > 10 Then
			DateSerial = DIn.Substring(0, 10)
		Else
			ProceedBit = False
		End If

		If ProceedBit Then

			BaseDate = DateSerial.Split(DSep)

			' Formats not listed leave DayNumber and MonthNumber at 1 and YearNumber
			' unchanged, so the result is 1.
			Select Case DFIndicator
				Case DSDateFormatEnum.dfSlashDateAmerican
					DayNumber = Int32.Parse(BaseDate(1))
					MonthNumber = Int32.Parse(BaseDate(0))
					YearNumber = Int32.Parse(BaseDate(2))
				Case DSDateFormatEnum.dfSlashDateEuropean
					DayNumber = Int32.Parse(BaseDate(0))
					MonthNumber = Int32.Parse(BaseDate(1))
					YearNumber = Int32.Parse(BaseDate(2))
				Case DSDateFormatEnum.dfSlashDateAsian, DSDateFormatEnum.dfZuluFormatFull
					DayNumber = Int32.Parse(BaseDate(2))
					MonthNumber = Int32.Parse(BaseDate(1))
					YearNumber = Int32.Parse(BaseDate(0))
			End Select

			OrdinalNumber = 0
			LeapFlag = dsIsLeapYear(YearNumber)

			' Adds the lengths of the months before MonthNumber. LeapFlag matters only from
			' March onwards.
			For MonthCount = 1 To MonthNumber - 1
				Select Case MonthCount
					Case 1, 3, 5, 7, 8, 10, 12	'~ 31 days
						OrdinalNumber = OrdinalNumber + 31
					Case 2	'~ February - check for leap year first
						If LeapFlag Then
							OrdinalNumber = OrdinalNumber + 29
						Else
							OrdinalNumber = OrdinalNumber + 28
						End If
					Case 4, 6, 9, 11	'~ 30 days
						OrdinalNumber = OrdinalNumber + 30
				End Select
			Next

			OrdinalNumber = OrdinalNumber + DayNumber
		End If

		Return OrdinalNumber


	End Function

	Public Function dsIsLeapYear(ByVal DateIn As String) As Boolean

		'~ Checks if the year of the given date is a LeapYear or not

		Dim YearNumber As Integer = Nothing

		' YearNumber stays 0 if DateIn is under 10 characters or its format is not one of
		' ODFD's four. Since 0 Mod 400 = 0, that reports a leap year.
		ODFD(m_dsdenumDateFormat,
							DateIn,
							m_charDateSep,
							YearNumber)

		Return dsIsLeapYear(YearNumber)


	End Function

	''' <summary>
	''' Gregorian rule. The 400 test must come before the 100 test: 2000 is a leap year, 1900 is
	''' not, and 2024 is.
	''' </summary>
	Public Function dsIsLeapYear(ByVal YearNumber As Integer) As Boolean

		'~ Checks if the year passed as an argument is a LeapYear or not
		Dim ReturnVal As Boolean = False

		If YearNumber Mod 400 = 0 Then
			ReturnVal = True
		ElseIf YearNumber Mod 100 = 0 Then
			ReturnVal = False
		ElseIf YearNumber Mod 4 = 0 Then
			ReturnVal = True
		Else
			ReturnVal = False
		End If

		Return ReturnVal

	End Function
#End Region

#Region "Day of week methods"
	''' <summary>
	''' The ordinal is read as a day of the current year, because dsUnOrdinalDay works from
	''' today's year. It is then reparsed with the class default format.
	''' </summary>
	Public Function dsOrdinalDayOfWeek(ByVal OrdinalDayNumber As Integer) As Integer

		'~ The function routes to calculate day of week given the ordinal day number

		'~ Returns a number between 0 and 6 (0 - Sunday)

		Dim DayOfWeek As Integer = 0
		Dim MonthNo As Integer
		Dim YearNo As Integer
		Dim DayNo As Integer

		MonthNo = 0
		YearNo = 0
		DayNo = 0

		'~ Serialise the date
		dsSerialiseDate(dsUnOrdinalDay(OrdinalDayNumber),
						DayNo,
						MonthNo,
						YearNo,
						m_dsdenumDateFormat)

		DayOfWeek = DOfWkCalc(YearNo,
							  MonthNo,
							  DayNo)

		Return DayOfWeek


	End Function
	Public Function dsDayOfWeek(ByVal DateAsString As String) As Integer
		'~ The function routes to calculate day of week given the date - takes the date format
		'~ from the class's default date format

		'~ Returns a number between 0 and 6 (0 - Sunday)

		Dim DayOfWeek As Integer = 0

		DayOfWeek = DOfWk(DateAsString,
						   m_dsdenumDateFormat)

		Return DayOfWeek

	End Function

	Public Function dsDayOfWeek(ByVal DateAsString As String,
							   ByVal IncomingDateFormat As DSDateFormatEnum) _
							   As Integer
		'~ The function routes to calculate day of week given the date and its format

		'~ Returns a number between 0 and 6 (0 - Sunday)
		Dim DayOfWeek As Integer = 0

		DayOfWeek = DOfWk(DateAsString,
						   IncomingDateFormat)

		Return DayOfWeek

	End Function

	Public Function dsDayOfWeekName(ByVal DateAsString As String) As String

		'Returns the name of the weekday given a date
		Dim ReturnVal As Integer = 0
		Dim MyWeekDaysName() As String = {"", "Monday", "Tuesday", "Wednesday",
										 "Thursday", "Friday", "Saturday", "Sunday"}

		ReturnVal = DOfWk(DateAsString,
						  m_dsdenumDateFormat)

		' Index 0 of the name table is an empty placeholder. DOfWk returns 0 for Sunday, which
		' is moved to 7 to reach the Sunday entry.
		If ReturnVal = 0 Then ReturnVal = 7

		Return MyWeekDaysName(ReturnVal)

	End Function
	Public Function dsDayOfWeekName(ByVal DateAsString As String,
									ByVal IncomingDateFormat As DSDateFormatEnum) _
					  As String

		'Returns the name of the weekday given a date
		Dim ReturnVal As Integer = 0
		Dim MyWeekDaysName() As String = {"", "Monday", "Tuesday", "Wednesday",
										 "Thursday", "Friday", "Saturday", "Sunday"}

		ReturnVal = DOfWk(DateAsString,
						  IncomingDateFormat)
		If ReturnVal = 0 Then ReturnVal = 7

		Return MyWeekDaysName(ReturnVal)

	End Function

	Private Function DOfWk(ByVal DAsStr As String,
							ByVal IncomingDateFormat As DSDateFormatEnum) As Integer
		Dim MonthNo As Integer
		Dim YearNo As Integer
		Dim DayNo As Integer

		MonthNo = 0
		YearNo = 0
		DayNo = 0

		'~ Serialise the date
		dsSerialiseDate(DAsStr,
						DayNo,
						MonthNo,
						YearNo,
						IncomingDateFormat)

		Return DOfWkCalc(YearNo,
						 MonthNo,
						 DayNo)

	End Function

	''' <summary>
	''' Returns 0 for Sunday through 6 for Saturday. MonthNo must be 1 to 12; otherwise
	''' DayIndicators(MonthNo - 1) throws IndexOutOfRangeException. DOfWk passes the parsed
	''' parts straight through, including a -1 month from a failed parse.
	''' </summary>
	Private Function DOfWkCalc(ByVal YearNo As Integer,
							   ByVal MonthNo As Integer,
							   ByVal DayNo As Integer) As Integer
		'~ Returns  day of the week as a number
		'~ 1 - Mon, 2 - Tue ...6 - Sat, 0 - Sun)

		Dim DayIndicators() As Integer = {0, 3, 2, 5, 0, 3, 5, 1, 4, 6, 2, 4}

		' January and February are counted as part of the previous year, so the leap-day terms
		' below take effect from March.
		YearNo = YearNo - CInt(IIf(MonthNo < 3, 1, 0))

		' Example: 1 March 2024 gives 2024 + 506 - 20 + 5 + 2 + 1 = 2518, and 2518 Mod 7 = 5,
		' a Friday.
		Return ((YearNo + YearNo \ 4 - YearNo \ 100 + YearNo \ 400 + DayIndicators(MonthNo - 1) + DayNo) Mod 7)


	End Function
#End Region

#Region "Weeks and date methods"
	Public Function dsDaysThisYear(ByVal YearNumber As Integer) As Integer
		'~ Checks out how many days there are in a given year

		If dsIsLeapYear(YearNumber) Then
			Return 366
		Else
			Return 365
		End If

	End Function

	Public Function dsWeeksThisYear(ByVal YearNumber As Integer) As Integer
		'~ Returns the number of weeks in a given year using default values to dictate a weeks start and
		'~ other rules

		Return WTY(YearNumber,
					DSWeekRule.wrFirstDayOfYear,
					DSFirstDayOfWeek.fdMonday)

	End Function

	Public Function dsWeeksThisYear(ByVal YearNumber As Integer,
									ByVal WeekRule As DSWeekRule) As Integer
		'~ Returns the number of weeks in a given year using the parameters passed to dictate a weeks start and
		'~ other rules but assuming Monday as the first day of the week

		Return WTY(YearNumber,
					WeekRule,
					DSFirstDayOfWeek.fdMonday)

	End Function

	Public Function dsWeeksThisYear(ByVal YearNumber As Integer,
									ByVal WeekRule As DSWeekRule,
									ByVal FirstDayOfWeek As DSFirstDayOfWeek) As Integer
		'~ Returns the number of weeks in a given year using the parameters passed to dictate a weeks start and
		'~ other rules and the firts day of the week

		Return WTY(YearNumber,
					WeekRule,
					FirstDayOfWeek)

	End Function

	''' <summary>
	''' The casts require DSWeekRule and DSFirstDayOfWeek to share numeric values with
	''' CalendarWeekRule and DayOfWeek. The week number of 31 December is taken as the count:
	''' for 2024, with the first-day rule and Monday, it is week 53.
	''' </summary>
	Private Function WTY(ByVal YN As Integer,
						 ByVal WKR As DSWeekRule,
						 ByVal FDOW As DSFirstDayOfWeek) As Integer

		'~ WTY = Weeks this year

		Dim WorkDate As Date
		Dim WorkCalendar As Calendar

		Dim ReturnVal As Integer = 0

		WorkCalendar = CultureInfo.InvariantCulture.Calendar
		WorkDate = DateSerial(YN,
							  12,
							  31)

		ReturnVal = WorkCalendar.GetWeekOfYear(WorkDate,
											   CType(WKR, CalendarWeekRule),
											   CType(FDOW, DayOfWeek))

		Return ReturnVal

	End Function

	Private Function dsFirstDayOfYear(ByVal YearNo As Integer,
									  ByVal WKR As DSWeekRule,
									  ByVal FDOW As DSFirstDayOfWeek) As Integer
		'~ What day of the week does a specific year start on?

		'~ Returns a number between 1 and 7 counted from the given first day of the week

		Dim WorkCalendar As Calendar
		Dim WorkDate As Date
		Dim WorkRule As FirstWeekOfYear

		WorkCalendar = CultureInfo.InvariantCulture.Calendar
		WorkDate = DateSerial(YearNo,
							  1,
							  1)

		'~ Handle calendar week rules
		'~ Calendar week rules check
		Select Case WKR

			Case DSWeekRule.wrFirstDayOfYear
				WorkRule = FirstWeekOfYear.Jan1

			Case DSWeekRule.wrFirstFourDayWeek
				WorkRule = FirstWeekOfYear.FirstFourDays

			Case DSWeekRule.wrFirstFullWeek
				WorkRule = FirstWeekOfYear.FirstFullWeek

		End Select

		' FDOW + 1 maps a DayOfWeek-style value, where Sunday is 0, onto FirstDayOfWeek, where
		' Sunday is 1 and 0 means the system setting. A WKR outside the three cases leaves
		' WorkRule at 0, FirstWeekOfYear.System.
		Return DatePart(DateInterval.Weekday,
											  WorkDate,
											  CType(FDOW + 1, FirstDayOfWeek),
											  WorkRule)

	End Function

	''' <summary>
	''' This reads the installed UI culture's calendar, unlike the other week helpers. With
	''' FirstFourDayWeek and Monday, week 1 is the first week holding at least four days of the
	''' new year.
	''' </summary>
	Public Function dsWeekNumber() As Integer

		'~ Shows what week of the year the date today is currently in

		Dim ReturnVal As Integer = 0
		Dim DateCalc As Calendar

		DateCalc = CultureInfo.InstalledUICulture.Calendar

		ReturnVal = DateCalc.GetWeekOfYear(Now,
										  CalendarWeekRule.FirstFourDayWeek,
										  DayOfWeek.Monday)

		Return ReturnVal

	End Function


	Public Function dsLastDayOfThisWeek() As String

		'~ Returns the date of the last day of the current week in default format

		Dim WorkingInt As Integer = LODOTW(Today)

		Return dsUnOrdinalDay(WorkingInt)

	End Function

	Public Function dsLastDayOfThisWeek(ByVal CurrentDate As Date) As String

		'~ Returns the date of the last day of the current week in default format

		Dim WorkingInt As Integer = LODOTW(CurrentDate)

		Return UOD(WorkingInt, m_dsdenumDateFormat, CurrentDate.Year)

	End Function

	Public Function dsLastDayOfThisWeek(ByVal CurrentDate As Date,
										ByVal ReturnDateFormat As DSDateFormatEnum) As String

		'~ Returns the date of the last day of the current week in the given format

		Dim WorkingInt As Integer = LODOTW(CurrentDate)

		Return UOD(WorkingInt,
				   ReturnDateFormat,
				   CurrentDate.Year)

	End Function

	Public Function dsUnOrdinalDay(ByVal OrdinalNumber As Integer) As String

		'~ The function routes to convert  given an ordinal date
		'~ back to a full date form - The format is determined by the
		'~ class's internal DefaultDateFormat property

		'~ Returns unordinal date as string

		Return UOD(OrdinalNumber,
				   m_dsdenumDateFormat)

	End Function

	Public Function dsUnOrdinalDay(ByVal OrdinalNumber As Integer,
								   ByVal ReturnDateFormat As DSDateFormatEnum) As String

		'~ The function routes to convert  given an ordinal date
		'~ back to a full date form - The format is determined by the
		'~ input ReturnDateFormat parameter property

		'~ Returns unordinal date as string

		Return UOD(OrdinalNumber,
				   ReturnDateFormat)

	End Function

	''' <summary>
	''' Takes the year given, or else the year from today's date, and builds a dotted code, such
	''' as 2024.065, for UODFDC.
	''' </summary>
	Private Function UOD(ByVal OrdN As Integer,
						 ByVal RDF As DSDateFormatEnum,
						 Optional ByVal YearNo As Integer = 0) As String

		Dim ResidueDays As Integer = 0
		Dim BaseDateString As String = dsToday()

		If YearNo = 0 Then YearNo = dsYear(BaseDateString)
		ResidueDays = 0

		If OrdN > dsDaysThisYear(YearNo) Then
			If dsIsLeapYear(YearNo) Then
				ResidueDays = OrdN - 366
			Else
				ResidueDays = OrdN - 365
			End If
			YearNo += 1
			OrdN = ResidueDays
		End If

		Return dsUnOrdinalDayFromDatecode(Format(YearNo,
												 "00") & "." & Format(OrdN,
																   "000"),
																   RDF)


	End Function

	Public Function dsUnOrdinalDayFromDatecode(ByVal OrdinalYearDay As String) As String

		'~ The function routes to convert  given an ordinal date
		'~ back to a full date form - The format is determined by the
		'~ class's internal MyDefDateFormat property

		'~ Returns unordinal date as string

		Return UODFDC(OrdinalYearDay,
					m_dsdenumDateFormat)

	End Function

	Public Function dsUnOrdinalDayFromDatecode(ByVal OrdinalYearDay As String,
											   ByVal OutputFormat As DSDateFormatEnum) As String

		'~ The function routes to convert  given an ordinal date
		'~ back to a full date form - The format is determined by the
		'~ OutputFormat parameter

		'~ Returns unordinal date as string

		Return UODFDC(OrdinalYearDay,
					  OutputFormat)

	End Function

	''' <summary>
	''' Turns an ordinal code back into a date. Four characters mean one year digit plus three
	''' day digits. Five mean two year digits plus three day digits. Eight characters with a dot
	''' are the dotted form. Example: 24065 and 2024.065 both give 5 March 2024.
	''' </summary>
	Private Function UODFDC(ByVal OrdinalYearDay As String,
							ByVal OutputFormat As DSDateFormatEnum) As String

		Dim YearNo As Integer = 0		'~ Year
		Dim OrdinalNumber As Integer = 0	'~ Ordinal number
		Dim BaseDateString As String = ""
		Dim MonthNo As Integer = 0	'~ Number of months for this ordinal number
		Dim ResidueDays As Integer = 0	'~ Count of days to particular month no
		Dim LastDot As Integer = 0	'~ Location of last separator in given ordinal number

		If OrdinalYearDay.Length = 4 Then
			'~ Less than 100 and thetwo digit year was left out 19xx years are implied
			YearNo = CInt(Val(OrdinalYearDay.Substring(0, 1)))
			OrdinalNumber = CInt(Val(OrdinalYearDay.Substring(1)))
		ElseIf OrdinalYearDay.Length = 5 Then
			'~ 2 digit year
			YearNo = CInt(Val(OrdinalYearDay.Substring(0, 2)))
			OrdinalNumber = CInt(Val(OrdinalYearDay.Substring(2)))
		ElseIf OrdinalYearDay.Length = 5 Or OrdinalYearDay.Length = 8 Then
			'~ mm.ddd or YY.mm.ddd format likely (either 5 or 8 characters)
			If OrdinalYearDay.Contains(".") Then
				' Length 5 is taken by the branch above, so only eight-character codes get
				' here. InStr is 1-based: in 2024.065 the dot is at 5, so Substring(0, 4) is
				' the year and Substring(5) is the day number.
				LastDot = InStr(OrdinalYearDay,
								".",
								CompareMethod.Binary)
				YearNo = CInt(Val(OrdinalYearDay.Substring(0,
													  LastDot - 1)))
				OrdinalNumber = CInt(Val(OrdinalYearDay.Substring(LastDot)))
			Else
				YearNo = 0
			End If
		Else
			YearNo = 0
		End If

		' Two-digit years pivot at 50: 51 to 99 become 1951 to 1999, and 00 to 50 become 2000
		' to 2050. Val drops leading zeros, so a five-character code is taken by its length.
		If YearNo.ToString.Length = 2 Or OrdinalYearDay.Length = 5 Then
			Select Case YearNo
				Case Is > 50
					YearNo += 1900
				Case Else
					YearNo += 2000
			End Select

		ElseIf YearNo.ToString.Length = 1 Then
			'~ Not a valid ordinal day value - return the first day of the century 
			YearNo = 1901
			' Together with the year above, any one-digit year yields 1 January 1901. That
			' includes the 0 left by an unrecognised code length.
			OrdinalNumber = 1
		End If

		' ResidueDays comes back ByRef as the day of the month.
		MonthNo = MonthForOrdinal(OrdinalNumber,
								  ResidueDays,
								  dsIsLeapYear(YearNo))

		BaseDateString = dsFormattedDateFromElements(YearNo,
													  MonthNo,
													  ResidueDays,
													  OutputFormat)

		Return BaseDateString

	End Function

#End Region

#Region "Date segmentation section"
	''' <summary>
	''' Default-format version. Here the year is split on m_charDateSep, while the five-argument
	''' version lets DSY choose the split from the format.
	''' </summary>
	Public Sub dsSerialiseDate(ByVal DateString As String,
							   ByRef dayNo As Integer,
							   ByRef monthno As Integer,
							   ByRef yearNo As Integer)


		'~ No incoming Date Fornmat stipulated - so will assume current local property property will
		'~ be used to handle the DateString processing

		dayNo = dsDay(DateString)
		monthno = dsMonth(DateString)
		yearNo = dsYear(DateString)

	End Sub
	''' <summary>
	''' Does not throw for bad input; each part carries its own failure marker.
	''' </summary>
	Public Sub dsSerialiseDate(ByVal DateString As String,
							   ByRef dayNo As Integer,
							   ByRef monthno As Integer,
							   ByRef yearNo As Integer,
							   ByVal DFormat As DSDateFormatEnum)


		'~ Incoming date format is then DFormat (the parameter)

		dayNo = dsDay(DateString,
					  DFormat)
		monthno = dsMonth(DateString,
						  DFormat)
		yearNo = dsYear(DateString,
						DFormat)

	End Sub

	Public Function dsDay(ByVal DateString As String) As Integer

		Return DSD(DateString,
				   Chr(0),
				   m_dsdenumDateFormat,
				   DSDayPosition.dpNotSpecified)

	End Function

	Public Function dsDay(ByVal DateString As String,
						  ByVal Separator As Char) As Integer

		Return DSD(DateString,
				   Separator,
				   m_dsdenumDateFormat,
				   DSDayPosition.dpNotSpecified)

	End Function

	Public Function dsDay(ByVal DateString As String,
						  ByVal IncomingFormat As DSDateFormatEnum) As Integer

		Return DSD(DateString,
				   Chr(0),
				   IncomingFormat,
				   DSDayPosition.dpNotSpecified)

	End Function
	Public Function dsDay(ByVal DateString As String,
						  ByVal Separator As Char,
						  ByVal DayPosition As DSDayPosition) As Integer

		Return DSD(DateString,
				   Separator,
				   m_dsdenumDateFormat,
				   DayPosition)

	End Function

	''' <summary>
	''' Returns the day number, held in MonthNo, or -1 if parsing fails. Chr(0) as Sep means the
	''' split is chosen from InFmt.
	''' </summary>
	Private Function DSD(ByVal DateStr As String,
						 ByVal Sep As Char,
						 ByVal InFmt As DSDateFormatEnum,
						 ByVal DayValuePosition As DSDayPosition) As Integer

		'~ DateStr is the date string to be segmaentedd
		'~ Sep is the kind of date separator to use
		'~ Date format is the date format to be used for the segmentation

		Dim DateElement() As String
		Dim DatePart As String = ""
		Dim MonthNo As Integer = 0

		Try

			If Sep = Chr(0) Then
				'~ None separator case
				Select Case InFmt
					Case DSDateFormatEnum.dfNoSepDateAmerican2DY, DSDateFormatEnum.dfNoSepDateAmerican
						MonthNo = Int32.Parse(DateStr.Substring(2,
															 2))
					Case DSDateFormatEnum.dfNoSepDateEuropean2DY, DSDateFormatEnum.dfNoSepDateEuropean
						MonthNo = Int32.Parse(DateStr.Substring(0,
																	 2))
					Case DSDateFormatEnum.dfNoSepDateAsian2DY
						MonthNo = Int32.Parse(DateStr.Substring(4,
																	 2))
					Case DSDateFormatEnum.dfNoSepDateAsian
						MonthNo = Int32.Parse(DateStr.Substring(6, 2))
					Case Else
						Select Case InFmt
							Case DSDateFormatEnum.dfSysSepDateAmerican
								DateElement = DateStr.Split(m_charDateSep)
								MonthNo = Int32.Parse(DateElement(1))
							Case DSDateFormatEnum.dfSysSepDateEuropean
								DateElement = DateStr.Split(m_charDateSep)
								MonthNo = Int32.Parse(DateElement(0))
							Case DSDateFormatEnum.dfSysSepDateAsian
								DateElement = DateStr.Split(m_charDateSep)
								MonthNo = Int32.Parse(DateElement(2))
							Case Else
								Select Case InFmt
									Case DSDateFormatEnum.dfSlashDateAmerican2DY,
									DSDateFormatEnum.dfSlashDateAsian2DY,
									DSDateFormatEnum.dfSlashDateEuropean2DY
										' Two-digit-year slash dates are eight characters
										' long, so anything longer is taken to carry a time.
										If DateStr.Length > 8 Then
											DatePart = dsDatePart(DateStr)
										Else
											DatePart = DateStr
										End If
										DateElement = DatePart.Split("/"c)
										Select Case InFmt
											Case DSDateFormatEnum.dfSlashDateAmerican2DY
												MonthNo = Int32.Parse(DateElement(1))
											Case DSDateFormatEnum.dfSlashDateEuropean2DY
												MonthNo = Int32.Parse(DateElement(0))
											Case Else
												MonthNo = Int32.Parse(DateElement(2))
										End Select
									Case Else
										Select Case InFmt
											' dsDatePart cuts at a space or a T. Example:
											' 2024-03-05T10:00:00.000Z gives 2024-03-05, whose
											' element 2 is 05.
											Case DSDateFormatEnum.dfDashDateAsian, DSDateFormatEnum.dfZuluFormatFull
												DatePart = dsDatePart(DateStr)
												DateElement = DatePart.Split("-"c)
												MonthNo = Int32.Parse(DateElement(2))

											Case DSDateFormatEnum.dfSlashDateTimeAmerican,
											DSDateFormatEnum.dfSlashDateAmerican,
											DSDateFormatEnum.dfSlashDateTimeEuropean,
											DSDateFormatEnum.dfSlashDateEuropean,
											DSDateFormatEnum.dfSlashDateTimeAsian,
											DSDateFormatEnum.dfSlashDateAsian
												If DateStr.Length > 10 Then
													'~ Includes time part
													DatePart = dsDatePart(DateStr)
												Else
													'~ Only date part in DateString
													DatePart = DateStr
												End If
												DateElement = DatePart.Split("/"c)
												'~ Now we have a segmented string we can segment by individual
												Select Case InFmt
													Case DSDateFormatEnum.dfSlashDateAmerican,
													DSDateFormatEnum.dfSlashDateTimeAmerican
														MonthNo = Int32.Parse(DateElement(1))
													Case DSDateFormatEnum.dfSlashDateTimeEuropean,
													DSDateFormatEnum.dfSlashDateEuropean
														MonthNo = Int32.Parse(DateElement(0))
													Case Else
														'~ Basically any slash time formaft in  the asian format
														MonthNo = Int32.Parse(DateElement(2))
												End Select
											Case DSDateFormatEnum.dfDashDateTimeAmerican,
											DSDateFormatEnum.dfDashDateAmerican,
											DSDateFormatEnum.dfDashDateTimeEuropean,
											DSDateFormatEnum.dfDashDateEuropean,
											DSDateFormatEnum.dfDashDateTimeAsian,
											DSDateFormatEnum.dfDashDateAsian,
											DSDateFormatEnum.dfZuluFormatFull
												If DateStr.Length > 10 Then
													'~ Includes time part
													DatePart = dsDatePart(DateStr)
												Else
													'~ Only date part in DateString
													DatePart = DateStr
												End If
												DateElement = DatePart.Split("-"c)
												'~ Now we have a segmented string we can segment by individual
												Select Case InFmt
													Case DSDateFormatEnum.dfDashDateAmerican,
													DSDateFormatEnum.dfDashDateTimeAmerican
														MonthNo = Int32.Parse(DateElement(1))
													Case DSDateFormatEnum.dfDashDateTimeEuropean,
													DSDateFormatEnum.dfDashDateEuropean
														MonthNo = Int32.Parse(DateElement(0))
													Case Else
														'~ Basically any dash time format in  the asian format
														MonthNo = Int32.Parse(DateElement(2))
												End Select
											Case Else
										End Select
								End Select
						End Select
				End Select
			Else
				DatePart = DPart(DateStr,
								 Chr(0),
								 InFmt)
				DateElement = DatePart.Split(Sep)
				' With an explicit separator, the DSDayPosition value is the element's position,
				' counted from 1.
				If DayValuePosition = DSDayPosition.dpNotSpecified Then
					'~ A European configuration is assumed as the default case
					DayValuePosition = DSDayPosition.dpFirstValueAsEurope
				End If
				MonthNo = Int32.Parse(DateElement(DayValuePosition - 1))
			End If

		Catch ex As Exception
			MonthNo = -1
		End Try

		Return MonthNo


	End Function
	Public Function dsDatePart(ByVal DateString As String) As String

		'~ Returns the date part of a date-time string - the format is taken from the
		'~ class's internal default date format

		Return DPart(DateString,
					 Chr(0),
					 m_dsdenumDateFormat)

	End Function

	Public Function dsDatePart(ByVal DateString As String,
							   ByVal IncomingFormat As DSDateFormatEnum) As String

		'~ Returns the date part of a date-time string in the given format

		Return DPart(DateString,
					 Chr(0),
					 IncomingFormat)

	End Function

	Public Function dsDatePart(ByVal DateString As String,
							   ByVal DateTimeSeparator As Char) As String

		'~ Returns the date part of a date-time string split at the given date-time separator

		Return DPart(DateString,
					 DateTimeSeparator,
					 m_dsdenumDateFormat)
	End Function

	''' <summary>
	''' Returns the date part of a date-time string; InFmt is not consulted. With Chr(0), a
	''' space wins over a T, so 2024-03-05 10:30 and 2024-03-05T10:30 both give 2024-03-05.
	''' Other strings over 10 characters are cut to 10, and shorter ones come back whole.
	''' </summary>
	Private Function DPart(ByVal DateStr As String,
						   ByVal DTSep As Char,
						   ByVal InFmt As DSDateFormatEnum) As String
		Dim DateTimeSplit() As String
		Dim TimePosition As Integer
		Dim DatePart As String = ""

		'~ Date-time separator is an optional parameter
		'~ If not specified a space or a "T" is assumed - its limiting but generally works in most real world examples

		TimePosition = InStr(DateStr,
							 " ",
							 CompareMethod.Binary)

		If DTSep = Chr(0) Then

			If DateStr.Length > 10 And TimePosition > 0 Then
				'~ Gives time part after the DTSep string
				DateTimeSplit = DateStr.Split(New [Char]() {" "c})
				DatePart = DateTimeSplit(0)
			ElseIf DateStr.Length > 10 And TimePosition = 0 Then
				' Only an upper-case T is recognised as the date-time separator.
				If DateStr.Contains("T") Then
					DateTimeSplit = DateStr.Split(New [Char]() {"T"c})
					DatePart = DateTimeSplit(0)
				Else
					'~ No time part - only date part in the date string
					DatePart = DateStr.Substring(0,
												 10)
				End If
			Else
				DatePart = DateStr
			End If

		ElseIf DateStr.Length > 10 And DateStr.Contains(DTSep) Then
			' With an explicit separator, the split happens only when the string is over 10
			' characters and also contains that separator. Otherwise the whole string is returned.
			DateTimeSplit = DateStr.Split(New [Char]() {CChar(DTSep)})
			DatePart = DateTimeSplit(0)
		Else
			DatePart = DateStr
		End If

		Return DatePart

	End Function


	Public Function dsMonth(ByVal DateString As String) As Integer

		Return DSM(DateString,
				   Chr(0),
				   m_dsdenumDateFormat)
	End Function

	Public Function dsMonth(ByVal DateString As String,
						   ByVal Separator As Char) As Integer

		Return DSM(DateString,
				   Separator,
				   m_dsdenumDateFormat)

	End Function

	Public Function dsMonth(ByVal DateString As String,
						   ByVal IncomingFormat As DSDateFormatEnum) As Integer

		Return DSM(DateString,
				   Chr(0),
				   IncomingFormat)

	End Function

	''' <summary>
	''' Returns the month number for the given format, or -1 if parsing fails. American layouts
	''' hold the month first; European and Asian layouts hold it in the middle element.
	''' </summary>
	Private Function DSM(ByVal DateStr As String,
						 ByVal Sep As Char,
						 ByVal InFmt As DSDateFormatEnum) As Integer

		'~ DateStr is the date string to be segmaentedd
		'~ Sep is the kind of date separator to use
		'~ Date format is the date format to be used for the segmentation

		Dim DateElement() As String
		Dim MonthNo As Integer = 0
		Dim DatePart As String = ""

		Try
			If Sep = Chr(0) Then
				'~ None separator case
				Select Case InFmt
					Case DSDateFormatEnum.dfNoSepDateAmerican2DY, DSDateFormatEnum.dfNoSepDateAmerican
						MonthNo = Int32.Parse(DateStr.Substring(0,
																 2))
					Case DSDateFormatEnum.dfNoSepDateEuropean2DY, DSDateFormatEnum.dfNoSepDateAsian2DY,
					DSDateFormatEnum.dfNoSepDateEuropean
						MonthNo = Int32.Parse(DateStr.Substring(2,
																	2))
					Case DSDateFormatEnum.dfNoSepDateAsian
						MonthNo = Int32.Parse(DateStr.Substring(4, 2))
					Case Else
						Select Case InFmt
							Case DSDateFormatEnum.dfSysSepDateAmerican
								DateElement = DateStr.Split(m_charDateSep)
								MonthNo = Int32.Parse(DateElement(0))
							Case DSDateFormatEnum.dfSysSepDateEuropean
								DateElement = DateStr.Split(m_charDateSep)
								MonthNo = Int32.Parse(DateElement(1))
							Case DSDateFormatEnum.dfSysSepDateAsian
								DateElement = DateStr.Split(m_charDateSep)
								MonthNo = Int32.Parse(DateElement(1))
							Case Else
								Select Case InFmt
									Case DSDateFormatEnum.dfSlashDateAmerican2DY,
									DSDateFormatEnum.dfSlashDateAsian2DY,
									DSDateFormatEnum.dfSlashDateEuropean2DY
										If DateStr.Length > 8 Then
											DatePart = dsDatePart(DateStr)
										Else
											DatePart = DateStr
										End If
										DateElement = DatePart.Split("/"c)
										Select Case InFmt
											Case DSDateFormatEnum.dfSlashDateAmerican2DY
												MonthNo = Int32.Parse(DateElement(0))
											Case DSDateFormatEnum.dfSlashDateEuropean2DY
												MonthNo = Int32.Parse(DateElement(1))
											Case Else
												MonthNo = Int32.Parse(DateElement(1))
										End Select
									Case Else
										Select Case InFmt
											' Example: 2024-03-05T10:00:00.000Z gives the date
											' part 2024-03-05, which splits into 2024, 03 and
											' 05, so the month is element 1.
											Case DSDateFormatEnum.dfDashDateAsian, DSDateFormatEnum.dfZuluFormatFull
												DatePart = dsDatePart(DateStr)
												DateElement = DatePart.Split("-"c)
												MonthNo = Int32.Parse(DateElement(1))

											Case DSDateFormatEnum.dfSlashDateTimeAmerican,
											DSDateFormatEnum.dfSlashDateAmerican,
											DSDateFormatEnum.dfSlashDateTimeEuropean,
											DSDateFormatEnum.dfSlashDateEuropean,
											DSDateFormatEnum.dfSlashDateTimeAsian,
											DSDateFormatEnum.dfSlashDateAsian
												If DateStr.Length > 10 Then
													'~ Includes time part
													DatePart = dsDatePart(DateStr)
												Else
													'~ Only date part in DateString
													DatePart = DateStr
												End If
												DateElement = DatePart.Split("/"c)
												'~ Now we have a segmented string we can segment by individual
												Select Case InFmt
													Case DSDateFormatEnum.dfSlashDateAmerican,
													DSDateFormatEnum.dfSlashDateTimeAmerican
														MonthNo = Int32.Parse(DateElement(0))
													Case DSDateFormatEnum.dfSlashDateTimeEuropean,
													DSDateFormatEnum.dfSlashDateEuropean
														MonthNo = Int32.Parse(DateElement(1))
													Case Else
														'~ Basically any slash time formaft in  the asian format
														MonthNo = Int32.Parse(DateElement(1))
												End Select
											Case DSDateFormatEnum.dfDashDateTimeAmerican,
											DSDateFormatEnum.dfDashDateAmerican,
											DSDateFormatEnum.dfDashDateTimeEuropean,
											DSDateFormatEnum.dfDashDateEuropean,
											DSDateFormatEnum.dfDashDateTimeAsian,
											DSDateFormatEnum.dfDashDateAsian,
											DSDateFormatEnum.dfZuluFormatFull
												If DateStr.Length > 10 Then
													'~ Includes time part
													DatePart = dsDatePart(DateStr)
												Else
													'~ Only date part in DateString
													DatePart = DateStr
												End If
												DateElement = DatePart.Split("-"c)
												'~ Now we have a segmented string we can segment by individual
												Select Case InFmt
													Case DSDateFormatEnum.dfDashDateAmerican,
													DSDateFormatEnum.dfDashDateTimeAmerican
														MonthNo = Int32.Parse(DateElement(0))
													Case DSDateFormatEnum.dfDashDateTimeEuropean,
													DSDateFormatEnum.dfDashDateEuropean
														MonthNo = Int32.Parse(DateElement(1))
													Case Else
														'~ Basically any dash time format in  the asian format
														MonthNo = Int32.Parse(DateElement(1))
												End Select
											Case Else
										End Select
								End Select
						End Select
				End Select
			Else
				DatePart = DPart(DateStr,
								 Chr(0),
								 InFmt)
				DateElement = DatePart.Split(Sep)
				Select Case InFmt
					Case DSDateFormatEnum.dfDashDateAmerican, DSDateFormatEnum.dfDashDateAmerican2DY, DSDateFormatEnum.dfDashDateTimeAmerican,
					DSDateFormatEnum.dfSlashDateAmerican, DSDateFormatEnum.dfSlashDateAmerican2DY, DSDateFormatEnum.dfSlashDateTimeAmerican,
					DSDateFormatEnum.dfSpaceDateAmerican, DSDateFormatEnum.dfSpaceDateAmerican2DY, DSDateFormatEnum.dfSysSepDateAmerican
						MonthNo = Int32.Parse(DateElement(0))
					Case Else
						MonthNo = Int32.Parse(DateElement(1))
				End Select
			End If


		Catch ex As Exception
			MonthNo = -1
		End Try

		Return MonthNo


	End Function

	Public Function dsYear2D() As Integer

		Return DSY(dsToday,
				   m_charDateSep,
				   m_dsdenumDateFormat,
				   True)

	End Function

	Public Function dsYear2D(ByVal DateString As String) As Integer

		Return DSY(DateString,
				   m_charDateSep,
				   m_dsdenumDateFormat,
				   True)
	End Function

	Public Function dsYear2D(ByVal DateString As String,
							 ByVal Separator As Char) As Integer

		Return DSY(DateString,
				   Separator,
				   m_dsdenumDateFormat,
				   True)
	End Function

	Public Function dsYear2D(ByVal DateString As String,
								 ByVal Separator As Char,
								 ByVal IncomingFormat As DSDateFormatEnum) As Integer

		Return DSY(DateString,
				   Separator,
				   IncomingFormat,
				   True)
	End Function

	Public Function dsYear() As Integer

		Return DSY(dsToday,
				   m_charDateSep,
				   m_dsdenumDateFormat,
				   False)

	End Function

	Public Function dsYear(ByVal DateString As String) As Integer

		Return DSY(DateString,
				   m_charDateSep,
				   m_dsdenumDateFormat,
				   False)
	End Function

	Public Function dsYear(ByVal DateString As String,
							 ByVal Separator As Char) As Integer

		Return DSY(DateString,
				   Separator,
				   m_dsdenumDateFormat,
				   False)
	End Function

	Public Function dsYear(ByVal DateString As String,
								 ByVal IncomingFormat As DSDateFormatEnum) As Integer

		Return DSY(DateString,
				   Chr(0),
				   IncomingFormat,
				   False)
	End Function

	''' <summary>
	''' Returns the year, or 99999 if any step throws; DSVAL tests for that value. TwoDigitYear
	''' keeps everything after the first two characters, so 2024 becomes 24.
	''' </summary>
	Private Function DSY(ByVal DateStr As String,
						 ByVal Sep As Char,
						 ByVal InFmt As DSDateFormatEnum,
						 ByVal TwoDigitYear As Boolean) As Integer

		Dim YearNo As Integer = 0
		Dim DateElement(), DateSegment() As String
		Dim YearInfo As String = ""

		DateElement = Nothing
		DateSegment = Nothing
		YearInfo = ""

		Try
			' Callers passing m_charDateSep always take this branch. With the default "-", a
			' Zulu string splits into 2024, 03 and 05T followed by the time.
			If Sep > Chr(0) Then
				'~ A separator is supplied in the argument
				'~ Split the date using the separator first
				DateElement = DateStr.Split(Sep)
			Else
				'~ No separator supplied
				Select Case InFmt

					Case DSDateFormatEnum.dfNoSepDateAmerican2DY, DSDateFormatEnum.dfNoSepDateAmerican,
					DSDateFormatEnum.dfNoSepDateAsian2DY, DSDateFormatEnum.dfNoSepDateAsian,
					DSDateFormatEnum.dfNoSepDateEuropean2DY, DSDateFormatEnum.dfNoSepDateEuropean
						'~ A sep is not needed - the Char(0) works it out
						Sep = Chr(0)
					Case Else
						Select Case InFmt
							Case DSDateFormatEnum.dfSlashDateTimeAmerican, DSDateFormatEnum.dfSlashDateTimeAsian,
								DSDateFormatEnum.dfSlashDateTimeEuropean
								'~ Date and time formats - split off the time part first
								Sep = "/"c
								DateSegment = DateStr.Split(" "c)
								DateElement = DateSegment(0).Split(Sep)
							Case Else
								Select Case InFmt
									Case DSDateFormatEnum.dfSysSepDateAmerican, DSDateFormatEnum.dfSysSepDateAsian,
											DSDateFormatEnum.dfSysSepDateEuropean
										Sep = m_charDateSep
										DateElement = DateStr.Split(Sep)
									Case DSDateFormatEnum.dfSlashDateAmerican2DY, DSDateFormatEnum.dfSlashDateAmerican,
											DSDateFormatEnum.dfSlashDateAsian2DY, DSDateFormatEnum.dfSlashDateAsian,
											DSDateFormatEnum.dfSlashDateEuropean2DY
										Sep = "/"c
										DateElement = DateStr.Split(Sep)

									Case Else
										Select Case InFmt

											Case DSDateFormatEnum.dfDashDateAmerican,
											DSDateFormatEnum.dfDashDateAsian, DSDateFormatEnum.dfDashDateEuropean,
											DSDateFormatEnum.dfZuluFormatFull, DSDateFormatEnum.dfDashDateTimeAmerican,
											DSDateFormatEnum.dfDashDateTimeAsian, DSDateFormatEnum.dfDashDateTimeEuropean
												Sep = "-"c
												DateElement = dsDatePart(DateStr).Split(Sep)
											Case Else
												'~ European date with forward slashed passed as the argument - assume this is so
												Sep = "/"c
												DateElement = DateStr.Split(Sep)
										End Select
								End Select
						End Select
				End Select
			End If

			Select Case InFmt
				Case DSDateFormatEnum.dfNoSepDateAmerican2DY, DSDateFormatEnum.dfNoSepDateEuropean2DY
					'~ No date separator cases
					YearNo = Int32.Parse(DateStr.Substring(4,
																 2))
				Case DSDateFormatEnum.dfNoSepDateAmerican, DSDateFormatEnum.dfNoSepDateEuropean
					YearNo = Int32.Parse(DateStr.Substring(4, 4)) Mod CInt(IIf(TwoDigitYear, 100, 10000))
				Case DSDateFormatEnum.dfNoSepDateAsian
					YearNo = Int32.Parse(DateStr.Substring(0, 4)) Mod CInt(IIf(TwoDigitYear, 100, 10000))
				Case DSDateFormatEnum.dfSlashDateTimeAmerican, DSDateFormatEnum.dfSlashDateTimeEuropean,
				DSDateFormatEnum.dfDashDateTimeAmerican, DSDateFormatEnum.dfDashDateTimeEuropean
					YearInfo = DateElement(2)
					If TwoDigitYear Then
						YearNo = Int32.Parse(YearInfo.Substring(2))
					Else
						YearNo = Int32.Parse(YearInfo)
					End If
				Case DSDateFormatEnum.dfNoSepDateAsian2DY
					YearNo = Int32.Parse(DateStr.Substring(0,
																 2))
				Case DSDateFormatEnum.dfSlashDateTimeAsian, DSDateFormatEnum.dfDashDateAsian, DSDateFormatEnum.dfDashDateTimeAsian
					YearInfo = DateElement(0)
					If TwoDigitYear Then
						YearNo = Int32.Parse(YearInfo.Substring(2))
					Else
						YearNo = Int32.Parse(YearInfo)
					End If
				Case DSDateFormatEnum.dfSlashDateAsian2DY
					YearInfo = DateElement(0)
					If TwoDigitYear Then
						YearNo = Int32.Parse(YearInfo.Substring(2))
					Else
						YearNo = Int32.Parse(YearInfo)
					End If
				Case DSDateFormatEnum.dfSlashDateAmerican2DY, DSDateFormatEnum.dfSlashDateEuropean2DY
					YearInfo = DateElement(2)
					If TwoDigitYear Then
						YearNo = Int32.Parse(YearInfo.Substring(2))
					Else
						YearNo = Int32.Parse(YearInfo)
					End If
				' TwoDigitYear is not applied here, so dsYear2D returns all four digits for
				' this format.
				Case DSDateFormatEnum.dfZuluFormatFull
					'~ The full ISO-8061 format
					YearNo = Int32.Parse(DateElement(0))
				Case Else
					Select Case InFmt
						Case DSDateFormatEnum.dfDashDateAmerican,
						DSDateFormatEnum.dfSlashDateAmerican,
						DSDateFormatEnum.dfSysSepDateAmerican,
						DSDateFormatEnum.dfDashDateEuropean,
						DSDateFormatEnum.dfSlashDateEuropean,
						DSDateFormatEnum.dfSysSepDateEuropean
							YearInfo = DateElement(2)
							If TwoDigitYear Then
								YearNo = Int32.Parse(YearInfo.Substring(2))
							Else
								YearNo = Int32.Parse(YearInfo)
							End If
						Case DSDateFormatEnum.dfSlashDateAsian, DSDateFormatEnum.dfSysSepDateAsian
							YearInfo = DateElement(0)
							If TwoDigitYear Then
								YearNo = Int32.Parse(YearInfo.Substring(2))
							Else
								YearNo = Int32.Parse(YearInfo)
							End If
						Case Else
					End Select
			End Select

		Catch ex As Exception
			' 99999 is the failure marker. It lies outside any four-digit year and is the
			' value DSVAL checks for.
			YearNo = 99999
		End Try

		Return YearNo

	End Function

#End Region

#Region "Measurement and validation section"

	''' <summary>
	''' Checks run in order: space, slash, dash without T or Z, T without Z, then T with Z. Input
	''' with none of these keeps the class default. The length rules below can then override the
	''' guess. Example: 2024-03-05 takes the dash branch and comes back as dfDashDateAsian.
	''' </summary>
	Public Function dsGuessFormat(ByVal DateIn As String) As DSDateFormatEnum

		'~ Try to check out the format of the incoming date - works for regular formats

		Dim ReturnEnum As DSDateFormatEnum = m_dsdenumDateFormat	'~ By default set as the default format

		Dim ArrayOfParts() As String

		Dim UseNewMonthOption As Boolean = False

		' A date-time such as 2024-03-05 10:30 splits into a 10-character first part, which
		' CheckOutDate reports as unsupported.
		If DateIn.Contains(" ") Then
			'~ Space date separators - a ZULU or Date Time format - assume with slashes
			ArrayOfParts = DateIn.Split(New [Char]() {" "c})

			ReturnEnum = CheckOutDate(ArrayOfParts,
									  " ")

		ElseIf DateIn.Contains("/") Then
			'~ Date separator first cases -  a forward slash
			ArrayOfParts = DateIn.Split(New [Char]() {"/"c})

			ReturnEnum = CheckOutDate(ArrayOfParts,
									  "/")

		ElseIf DateIn.Contains("-") And Not DateIn.Contains("T") AndAlso Not DateIn.Contains("Z") Then
			'~ Date separator has only been the dash so far - no date-time separator or Zulu suffix
			ArrayOfParts = DateIn.Split(New [Char]() {"-"c})

			ReturnEnum = CheckOutDate(ArrayOfParts,
									  "-")

		ElseIf DateIn.Contains("T") AndAlso Not DateIn.Contains("Z") Then
			'~ Date-time separator - could be either the dbase format or the full format
			If DateIn.Length = 19 Then
				' 19 characters matches yyyy-MM-ddTHH:mm:ss. Any other length containing a T
				' is reported as the full form.
				ReturnEnum = DSDateFormatEnum.dfDbaseFormatShort
			Else
				ReturnEnum = DSDateFormatEnum.dfDbaseFormatFull
			End If
		ElseIf DateIn.Contains("T") And DateIn.Contains("Z") Then
			'~ ZULU date formats - Umm hummm?????
			If DateIn.Length = 20 Then
				ReturnEnum = DSDateFormatEnum.dfZuluFormatShort
			Else
				ReturnEnum = DSDateFormatEnum.dfZuluFormatFull
			End If

		End If

		If DateIn.Length > 10 Then
			If DateIn.ToLower.Contains("january") Or DateIn.ToLower.Contains("february") _
					Or DateIn.ToLower.Contains("march") Or DateIn.ToLower.Contains("april") _
					Or DateIn.ToLower.Contains("may") Or DateIn.ToLower.Contains("june") _
					Or DateIn.ToLower.Contains("july") Then
				UseNewMonthOption = True
			End If
		ElseIf DateIn.Length <> 10 Then
			' Example: 05-Mar-24 comes back from the dash branch as indeterminate, then
			' becomes dfGenealogyFull here.
			If DateIn.Length = 9 Then
				If DateIn.ToLower.Contains("jan") Or DateIn.ToLower.Contains("feb") _
						Or DateIn.ToLower.Contains("mar") Or DateIn.ToLower.Contains("apr") _
						Or DateIn.ToLower.Contains("may") Or DateIn.ToLower.Contains("jun") _
						Or DateIn.ToLower.Contains("jul") Or DateIn.ToLower.Contains("aug") _
						Or DateIn.ToLower.Contains("sep") Or DateIn.ToLower.Contains("oct") _
						Or DateIn.ToLower.Contains("nov") Or DateIn.ToLower.Contains("dec") Then
					ReturnEnum = DSDateFormatEnum.dfGenealogyFull
				Else
					ReturnEnum = DSDateFormatEnum.dfUnknownFormat
				End If
			ElseIf DateIn.Length <> 8 Then
				ReturnEnum = DSDateFormatEnum.dfUnknownFormat
			End If
		End If

		Return ReturnEnum

	End Function


	''' <summary>
	''' Needs at least two parts when the first is four characters long, and three when it is
	''' two. Fewer throw IndexOutOfRangeException out of dsGuessFormat.
	''' </summary>
	Private Function CheckOutDate(ByRef astrParts() As String,
								  ByVal delimiterWas As String) As DSDateFormatEnum

		Dim ReturnEnum As DSDateFormatEnum = m_dsdenumDateFormat	'~ By default set as the default format

		'~ Go thorugh all possibilities - first check for a 4 digit year first
		If astrParts(0).Length = 4 AndAlso IsNumeric(astrParts(0)) Then
			'~ Could be ISO format or  a 4 digit year formatted date - check the second part of the date
			If IsNumeric(astrParts(1)) Then
				' Only the second part is range-checked; the year-first layout is assumed once
				' it is 12 or less. Example: 2024/03/05 gives dfSlashDateAsian.
				If Val(astrParts(1)) <= 12 Then
					'~ First 4 digits a year and second a number - assume this is iso format equivalent
					Select Case delimiterWas
						Case " "
							ReturnEnum = DSDateFormatEnum.dfSpaceDateAsian
						Case "/"
							ReturnEnum = DSDateFormatEnum.dfSlashDateAsian
						Case "-"
							ReturnEnum = DSDateFormatEnum.dfDashDateAsian
					End Select
				End If
			Else
				'~ if this is a text date in asian format ("2015 OCT 13" then see if second element is a month name
				If Len(astrParts(1)) = 3 Then
					If astrParts(1).ToLower.Contains("jan") Or astrParts(1).ToLower.Contains("feb") _
							Or astrParts(1).ToLower.Contains("mar") Or astrParts(1).ToLower.Contains("apr") _
							Or astrParts(1).ToLower.Contains("may") Or astrParts(1).ToLower.Contains("jun") _
							Or astrParts(1).ToLower.Contains("jul") Or astrParts(1).ToLower.Contains("aug") _
							Or astrParts(1).ToLower.Contains("sep") Or astrParts(1).ToLower.Contains("oct") _
							Or astrParts(1).ToLower.Contains("nov") Or astrParts(1).ToLower.Contains("dec") Then
						'~ Probably is a date with FullYear First[.]MonthName.[.]DayNumber
						Select Case delimiterWas
							Case " "	'~ English text date
								ReturnEnum = DSDateFormatEnum.dfTextFormatFullAsian
							Case "/"	'~ Unspported date format
								ReturnEnum = DSDateFormatEnum.dfUnsupportedFormat
							Case "-"
								ReturnEnum = DSDateFormatEnum.dfUnsupportedFormat
						End Select

					Else
						ReturnEnum = DSDateFormatEnum.dfUnknownFormat
					End If
				Else
					'~ Unknown date format - usually not adequate length for the date to pass as one of the formats
					ReturnEnum = DSDateFormatEnum.dfUnknownFormat
				End If
			End If
			'~ English-Europe text format
		ElseIf astrParts(0).Length = 3 Then
			If astrParts(0).Contains("st") Or astrParts(0).ToLower.Contains("nd") _
						Or astrParts(0).ToLower.Contains("rd") Or astrParts(0).ToLower.Contains("th") Then
				'~ Has ordinal day part - not supported for now
				Return ReturnEnum
			Else
				If astrParts(0).ToLower.Contains("jan") Or astrParts(0).ToLower.Contains("feb") _
								Or astrParts(0).ToLower.Contains("mar") Or astrParts(0).ToLower.Contains("apr") _
								Or astrParts(0).ToLower.Contains("may") Or astrParts(0).ToLower.Contains("jun") _
								Or astrParts(0).ToLower.Contains("jul") Or astrParts(0).ToLower.Contains("aug") _
								Or astrParts(0).ToLower.Contains("sep") Or astrParts(0).ToLower.Contains("oct") _
								Or astrParts(0).ToLower.Contains("nov") Or astrParts(0).ToLower.Contains("dec") Then
					'~ English-Europe text format
					'~ Typical MS format - ignore for now
					'~ e.g. Jan 28, 2011
				Else
					ReturnEnum = DSDateFormatEnum.dfUnknownFormat
				End If
			End If
		ElseIf astrParts(0).Length = 2 Then
			'~ Has to be US, European, Asian or Genealogy style format
			'~ 2 number separated slash or dash -  must get examined closer to see if its a none number equivalent
			If astrParts(2).Length <> 4 Then
				' dd/mm/yyyy and mm/dd/yyyy cannot be told apart by layout, so a four-digit
				' third part leaves the class default in place. A shorter third part gives
				' indeterminate.
				ReturnEnum = DSDateFormatEnum.dfIndeterminateFormat
			End If
		Else
			ReturnEnum = DSDateFormatEnum.dfUnsupportedFormat
		End If

		Return ReturnEnum
	End Function

	Public Function dsValidate(ByVal DateIn As String) As Boolean

		'~ Checks if the date in the format options passed to it is realistic

		Return DSVAL(DateIn,
					 m_dsdenumDateFormat)

	End Function

	Public Function dsValidate(ByVal DateIn As String,
							   ByVal IncomingFmt As DSDateFormatEnum) As Boolean

		'~ Checks if the date in the format options passed to it is realistic

		Return DSVAL(DateIn,
					 IncomingFmt)

	End Function

	''' <summary>
	''' True means the day and month readers did not return -1, the year reader did not return
	''' 99999, and the format is one of those listed. FDFE formats whatever numbers it gets, so
	''' day and month ranges play no part. Formats outside the list give False.
	''' </summary>
	Private Function DSVAL(ByVal DIn As String,
						   ByVal DteFormat As DSDateFormatEnum) As Boolean

		Dim DaySegment As Integer
		Dim MonthSegment As Integer
		Dim YearSegment As Integer
		Dim FormattedDate As String = ""
		Dim ReturnVal As Boolean

		'~ Serialise date date 
		DaySegment = 0
		MonthSegment = 0
		YearSegment = 0

		dsSerialiseDate(DIn,
					DaySegment,
					MonthSegment,
					YearSegment,
					DteFormat)


		'~ = -1 If this is an error message
		If DaySegment > -1 And MonthSegment > -1 And Not YearSegment = 99999 Then
			'~ OK so there are some numeric values that make sense

			Select Case DteFormat

				Case DSDateFormatEnum.dfNoSepDateAmerican2DY
					FormattedDate = FDFE(YearSegment,
									MonthSegment,
									DaySegment,
									DSDateFormatEnum.dfNoSepDateAmerican2DY)
				Case DSDateFormatEnum.dfSlashDateAmerican2DY
					FormattedDate = FDFE(YearSegment,
									MonthSegment,
									DaySegment,
									DSDateFormatEnum.dfSlashDateAmerican2DY)
				Case DSDateFormatEnum.dfDashDateAmerican
					FormattedDate = FDFE(YearSegment,
									MonthSegment,
									DaySegment,
									DSDateFormatEnum.dfDashDateAmerican)
				Case DSDateFormatEnum.dfSlashDateTimeAmerican
					FormattedDate = FDFE(YearSegment,
									MonthSegment,
									DaySegment,
									DSDateFormatEnum.dfSlashDateTimeAmerican)
				Case DSDateFormatEnum.dfNoSepDateAmerican
					FormattedDate = FDFE(YearSegment,
									MonthSegment,
									DaySegment,
									DSDateFormatEnum.dfNoSepDateAmerican)
				Case DSDateFormatEnum.dfSlashDateAmerican
					FormattedDate = FDFE(YearSegment,
									MonthSegment,
									DaySegment,
									DSDateFormatEnum.dfSlashDateAmerican)
				Case DSDateFormatEnum.dfSysSepDateAmerican
					FormattedDate = FDFE(YearSegment,
									MonthSegment,
									DaySegment,
									DSDateFormatEnum.dfSysSepDateAmerican)
				Case DSDateFormatEnum.dfNoSepDateAsian2DY
					FormattedDate = FDFE(YearSegment,
									MonthSegment,
									DaySegment,
									DSDateFormatEnum.dfNoSepDateAsian2DY)
				Case DSDateFormatEnum.dfSlashDateAsian2DY
					FormattedDate = FDFE(YearSegment,
									MonthSegment,
									DaySegment,
									DSDateFormatEnum.dfSlashDateAsian2DY)
				Case DSDateFormatEnum.dfDashDateAsian, DSDateFormatEnum.dfZuluFormatFull
					FormattedDate = FDFE(YearSegment,
									MonthSegment,
									DaySegment,
									DSDateFormatEnum.dfDashDateAsian)

				Case Else
			End Select

		End If

		'~ Now we have a string - small or full and if we got to this form then OK - I CAN COPE!

		If FormattedDate > "" Then
			ReturnVal = True
		Else
			ReturnVal = False
		End If


		Return ReturnVal


	End Function


#End Region

#Region "Private general ordinal functions"

	''' <summary>
	''' Maps a 1-based day of the year to its month and returns the day of the month ByRef.
	''' Example: 60 is 1 March in a common year but 29 February in a leap year. There is no
	''' range check. A value of 0 or less comes back as January with that day. Anything past the
	''' last range comes back as December with a day above 31.
	''' </summary>
	Private Function MonthForOrdinal(ByVal OrdinalNumber As Integer,
									 ByRef OrdinalDayResidual As Integer,
									 ByVal LeapYear As Boolean) As Integer

		'~ Given the Ordinal number of the day this routine
		'~ shows what month that value specifies - given
		'~ that we are in a LeapYear or Non-LeapYear already

		'~ The function also returns the residual number of the
		'~ day in the  year that can be specified as the day in the
		'~ month under consideration
		'~ The residual values are returned in the second parameter sent

		Dim ReturnValue As Integer = 0
		Dim ResidualOrdinal As Integer = 0

		If OrdinalNumber <= 31 Then
			ReturnValue = 1
			ResidualOrdinal = OrdinalNumber
		Else
			If LeapYear Then
				Select Case OrdinalNumber
					' Each lower bound is one past the running total of the earlier months:
					' 31, 60 and 91 in a leap year. That same total is subtracted to give the
					' day.
					Case 32 To 60
						ReturnValue = 2
						ResidualOrdinal = OrdinalNumber - 31
					Case 61 To 91
						ReturnValue = 3
						ResidualOrdinal = OrdinalNumber - 60
					Case 92 To 121
						ReturnValue = 4
						ResidualOrdinal = OrdinalNumber - 91
					Case 122 To 152
						ReturnValue = 5
						ResidualOrdinal = OrdinalNumber - 121
					Case 153 To 182
						ReturnValue = 6
						ResidualOrdinal = OrdinalNumber - 152
					Case 183 To 213
						ReturnValue = 7
						ResidualOrdinal = OrdinalNumber - 182
					Case 214 To 244
						ReturnValue = 8
						ResidualOrdinal = OrdinalNumber - 213
					Case 245 To 274
						ReturnValue = 9
						ResidualOrdinal = OrdinalNumber - 244
					Case 275 To 305
						ReturnValue = 10
						ResidualOrdinal = OrdinalNumber - 274
					Case 306 To 335
						ReturnValue = 11
						ResidualOrdinal = OrdinalNumber - 305
					Case Else
						ReturnValue = 12
						ResidualOrdinal = OrdinalNumber - 335
				End Select

			Else
				Select Case OrdinalNumber
					Case 32 To 59
						ReturnValue = 2
						ResidualOrdinal = OrdinalNumber - 31
					Case 60 To 90
						ReturnValue = 3
						ResidualOrdinal = OrdinalNumber - 59
					Case 91 To 120
						ReturnValue = 4
						ResidualOrdinal = OrdinalNumber - 90
					Case 121 To 151
						ReturnValue = 5
						ResidualOrdinal = OrdinalNumber - 120
					Case 152 To 181
						ReturnValue = 6
						ResidualOrdinal = OrdinalNumber - 151
					Case 182 To 212
						ReturnValue = 7
						ResidualOrdinal = OrdinalNumber - 181
					Case 213 To 243
						ReturnValue = 8
						ResidualOrdinal = OrdinalNumber - 212
					Case 244 To 273
						ReturnValue = 9
						ResidualOrdinal = OrdinalNumber - 243
					Case 274 To 304
						ReturnValue = 10
						ResidualOrdinal = OrdinalNumber - 273
					Case 305 To 334
						ReturnValue = 11
						ResidualOrdinal = OrdinalNumber - 304
					Case Else
						ReturnValue = 12
						ResidualOrdinal = OrdinalNumber - 334
				End Select
			End If

		End If

		OrdinalDayResidual = ResidualOrdinal

		Return ReturnValue

	End Function

#End Region

#Region "Date formatting methods"

	Public Function dsFormattedDateFromElements(ByVal YearNumber As Integer,
												ByVal MonthNumber As Integer,
												ByVal DayNumber As Integer) As String

		Return FDFE(YearNumber,
					MonthNumber,
					DayNumber,
					m_dsdenumDateFormat)

	End Function

	Public Function dsFormattedDateFromElements(ByVal YearNumber As Integer,
												ByVal MonthNumber As Integer,
												ByVal DayNumber As Integer,
												ByVal OutgoingFormat As DSDateFormatEnum) As String

		Return FDFE(YearNumber,
					MonthNumber,
					DayNumber,
					OutgoingFormat)

	End Function

	''' <summary>
	''' Pure formatting with no range checks. Formats without a case, such as the dash, SysSep
	''' and dbase ones, come out as dd/MM/yyyy from the Case Else.
	''' </summary>
	Private Function FDFE(ByVal YearNumber As Integer,
						  ByVal MonthNumber As Integer,
						  ByVal DayNumber As Integer,
						  ByVal OutgoingFormat As DSDateFormatEnum) As String

		Dim ReturnString As String = ""

		Select Case OutgoingFormat
			Case DSDateFormatEnum.dfSlashDateEuropean
				ReturnString = Format(DayNumber,
									  "00") & "/" & Format(MonthNumber,
															 "00") & "/" & Format(YearNumber,
								 "0000")
			Case DSDateFormatEnum.dfSlashDateAmerican
				ReturnString = Format(MonthNumber,
									  "00") & "/" & Format(DayNumber,
															 "00") & "/" & Format(YearNumber,
								 "0000")
			Case DSDateFormatEnum.dfSlashDateAsian
				ReturnString = Format(YearNumber,
									  "0000") & "/" & Format(MonthNumber,
															 "00") & "/" & Format(DayNumber,
								 "00")
			Case DSDateFormatEnum.dfSlashDateEuropean2DY
				ReturnString = Format(DayNumber,
									  "00") & "/" & Format(MonthNumber,
															 "00") & "/" & Format(YearNumber Mod 100,
								 "00")
			Case DSDateFormatEnum.dfSlashDateAmerican2DY
				ReturnString = Format(MonthNumber,
									  "00") & "/" & Format(DayNumber,
															 "00") & "/" & Format(YearNumber Mod 100,
								 "00")
			Case DSDateFormatEnum.dfSlashDateAsian2DY
				ReturnString = Format(YearNumber Mod 100,
									  "00") & "/" & Format(MonthNumber,
															 "00") & "/" & Format(DayNumber,
								 "00")
			Case DSDateFormatEnum.dfNoSepDateEuropean
				ReturnString = Format(DayNumber,
											  "00") & Format(MonthNumber,
															 "00") & Format(YearNumber,
								 "0000")
			Case DSDateFormatEnum.dfNoSepDateAmerican
				ReturnString = Format(MonthNumber,
											  "00") & Format(DayNumber,
															 "00") & Format(YearNumber,
								 "0000")
			Case DSDateFormatEnum.dfNoSepDateAsian
				ReturnString = Format(YearNumber,
											  "0000") & Format(MonthNumber,
															   "00") & Format(DayNumber,
								 "00")
			Case DSDateFormatEnum.dfNoSepDateEuropean2DY
				ReturnString = Format(DayNumber,
											  "00") & Format(MonthNumber,
															 "00") & Format(YearNumber Mod 100,
								 "00")
			Case DSDateFormatEnum.dfNoSepDateAmerican2DY
				ReturnString = Format(MonthNumber,
											  "00") & Format(DayNumber,
															 "00") & Format(YearNumber Mod 100,
								 "00")
			Case DSDateFormatEnum.dfNoSepDateAsian2DY
				ReturnString = Format(YearNumber Mod 100,
											  "00") & Format(MonthNumber,
															   "00") & Format(DayNumber,
								 "00")
			' DateSerial rolls out-of-range values into a valid date before the month name is
			' taken. MMMM gives that name in the current culture.
			Case DSDateFormatEnum.dfGenealogyFull
				ReturnString = Format(DayNumber,
									  "00") & " " & DateSerial(YearNumber,
															 MonthNumber,
															 DayNumber).ToString("MMMM") & " " & Format(YearNumber,
								 "0000")
			' Always midnight UTC text; no time from the input is represented.
			Case DSDateFormatEnum.dfZuluFormatFull
				ReturnString = Format(YearNumber,
									  "0000") & "-" & _
									  Format(MonthNumber,
									  "00") & "-" & _
									  Format(DayNumber,
									  "00") & "T00:00:00.000Z"
			Case Else
				ReturnString = Format(DayNumber,
											  "00") & "/" & Format(MonthNumber,
															 "00") & "/" & Format(YearNumber,
								 "0000")
		End Select


		Return ReturnString

	End Function

	Public Function dsFormatConvert(ByVal DateIn As String,
									ByVal IncomingFormat As DSDateFormatEnum) As String

		'~ Converts a given string from the IncomingFormat to the DefaultDateFormat

		Return FC(DateIn,
				  IncomingFormat,
				  m_dsdenumDateFormat)

	End Function

	Public Function dsFormatConvert(ByVal DateIn As String,
									ByVal IncomingFormat As DSDateFormatEnum,
									ByVal OutgoingFormat As DSDateFormatEnum) As String

		'~ Converts a given string from the IncomingFormat to the OutgoingFormat

		Return FC(DateIn,
				  IncomingFormat,
				  OutgoingFormat)

	End Function

	''' <summary>
	''' Reads fixed character positions, so day and month must be zero-padded. Separators sit at
	''' index 2 and 5, or 4 and 7 for year-first, whatever the character, which is why the dash,
	''' slash and SysSep variants share a case. Short strings and Int32.Parse failures throw to
	''' the caller. Formats not listed, including dfZuluFormatFull, give an empty string.
	''' </summary>
	Private Function FC(ByVal DIn As String,
						 ByVal InFmt As DSDateFormatEnum,
						 ByVal OutFmt As DSDateFormatEnum) As String

		'~ Converts a given string from the IncomingFormat to the OutgoingFormat

		'~ If the incoming format is not one of the supported ones in DSDateFormatEnum the return
		'~ string shall be simply  blank


		Dim ReturnDate As String = ""

		Select Case InFmt

			Case DSDateFormatEnum.dfNoSepDateAmerican2DY
				ReturnDate = dsFormattedDateFromElements(Int32.Parse(DIn.Substring(4,
																			 2)),
											  Int32.Parse(DIn.Substring(0,
																			 2)),
											  Int32.Parse(DIn.Substring(2,
																			 2)),
											  OutFmt)
			Case DSDateFormatEnum.dfSlashDateAmerican2DY
				ReturnDate = dsFormattedDateFromElements(Int32.Parse(DIn.Substring(6,
																	   2)),
											  Int32.Parse(DIn.Substring(0,
																	 2)),
											  Int32.Parse(DIn.Substring(3,
																	 2)),
											  OutFmt)
			Case DSDateFormatEnum.dfDashDateAmerican,
			DSDateFormatEnum.dfSlashDateTimeAmerican,
			DSDateFormatEnum.dfSlashDateAmerican,
			DSDateFormatEnum.dfSysSepDateAmerican
				' Example: 03/05/2024 gives the year 2024 from index 6, the month 03 from
				' index 0 and the day 05 from index 3. Any time after position 10 is ignored.
				ReturnDate = dsFormattedDateFromElements(Int32.Parse(DIn.Substring(6,
																	   4)),
											  Int32.Parse(DIn.Substring(0,
																	 2)),
											  Int32.Parse(DIn.Substring(3,
																	 2)),
											  OutFmt)
			Case DSDateFormatEnum.dfNoSepDateAmerican
				ReturnDate = dsFormattedDateFromElements(Int32.Parse(DIn.Substring(4,
																			 4)),
											  Int32.Parse(DIn.Substring(0,
																	 2)),
											  Int32.Parse(DIn.Substring(2,
																	 2)),
											  OutFmt)
			Case DSDateFormatEnum.dfNoSepDateAsian2DY
				ReturnDate = dsFormattedDateFromElements(Int32.Parse(DIn.Substring(0,
																	   2)),
											  Int32.Parse(DIn.Substring(2,
																	 2)),
											  Int32.Parse(DIn.Substring(4,
																	 2)),
											  OutFmt)
			Case DSDateFormatEnum.dfSlashDateAsian2DY
				ReturnDate = dsFormattedDateFromElements(Int32.Parse(DIn.Substring(0,
																	   2)),
											  Int32.Parse(DIn.Substring(3,
																	 2)),
											  Int32.Parse(DIn.Substring(6,
																	 2)),
											  OutFmt)
			Case DSDateFormatEnum.dfDashDateAsian,
			DSDateFormatEnum.dfSlashDateTimeAsian,
			DSDateFormatEnum.dfSlashDateAsian,
			DSDateFormatEnum.dfSysSepDateAsian
				ReturnDate = dsFormattedDateFromElements(Int32.Parse(DIn.Substring(0,
																	   4)),
											  Int32.Parse(DIn.Substring(5,
																	 2)),
											  Int32.Parse(DIn.Substring(8,
																	 2)),
											  OutFmt)
			Case DSDateFormatEnum.dfNoSepDateAsian
				ReturnDate = dsFormattedDateFromElements(Int32.Parse(DIn.Substring(0,
																			 4)),
											  Int32.Parse(DIn.Substring(4,
																	 2)),
											  Int32.Parse(DIn.Substring(6,
																	 2)),
											  OutFmt)
			Case DSDateFormatEnum.dfNoSepDateEuropean2DY
				ReturnDate = dsFormattedDateFromElements(Int32.Parse(DIn.Substring(4,
																			 2)),
											  Int32.Parse(DIn.Substring(2,
																	 2)),
											  Int32.Parse(DIn.Substring(0,
																	 2)),
											  OutFmt)
			Case DSDateFormatEnum.dfSlashDateEuropean2DY
				ReturnDate = dsFormattedDateFromElements(Int32.Parse(DIn.Substring(6,
																	   2)),
											  Int32.Parse(DIn.Substring(3,
																	 2)),
											  Int32.Parse(DIn.Substring(0,
																	 2)),
											  OutFmt)
			Case DSDateFormatEnum.dfDashDateEuropean,
			DSDateFormatEnum.dfSlashDateTimeEuropean,
			DSDateFormatEnum.dfSlashDateEuropean,
			DSDateFormatEnum.dfSysSepDateEuropean
				ReturnDate = dsFormattedDateFromElements(Int32.Parse(DIn.Substring(6,
																	   4)),
											  Int32.Parse(DIn.Substring(3,
																	 2)),
											  Int32.Parse(DIn.Substring(0,
																	 2)),
											  OutFmt)
			Case DSDateFormatEnum.dfNoSepDateEuropean
				ReturnDate = dsFormattedDateFromElements(Int32.Parse(DIn.Substring(4,
																			 4)),
											  Int32.Parse(DIn.Substring(2,
																	 2)),
											  Int32.Parse(DIn.Substring(0,
																	 2)),
											  OutFmt)

			Case Else
				'~ Ignore format and exit
				ReturnDate = ""

		End Select


		Return ReturnDate


	End Function

	Public Function dsLastOrdinalDayOfThisWeek() As Integer

		Return LODOTW(Today)

	End Function

	Public Function dsLastOrdinalDayOfThisWeek(ByVal CurrentDate As Date) As Integer

		Return LODOTW(CurrentDate)

	End Function

	''' <summary>
	''' Returns the ordinal of the week's closing day. DatePicked goes through CStr, which uses
	''' the current culture's short date pattern. The result is then parsed with the class
	''' default format and date separator, so the two must agree, for example a yyyy-MM-dd
	''' culture with the Zulu default.
	''' </summary>
	Private Function LODOTW(ByVal DatePicked As Date) As Integer

		Dim ReturnInt As Integer = 0
		Dim DateOrdinal As Integer = 0
		Dim WeekOrdinal As Integer = 0

		DateOrdinal = dsOrdinalDayFromDate(CStr(DatePicked))
		WeekOrdinal = DatePicked.DayOfWeek

		' Example: Tuesday 5 March 2024 is ordinal 65 with weekday 2. That gives 65 + 5 = 70,
		' which is Sunday 10 March. A Sunday, weekday 0, is the last day of its own week.
		ReturnInt = DateOrdinal + (7 - WeekOrdinal) Mod 7

		Return ReturnInt

	End Function

#End Region

End Class
