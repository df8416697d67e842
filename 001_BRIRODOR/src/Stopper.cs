/*
 * Measures wall-clock time between checkpoints. Each CreateLog stores the time since the previous
 * checkpoint, or since construction for the first, together with a description. GetReport lists
 * the entries and GetSumReport summarizes them as sum, average, minimum and maximum.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace BRIRODOR
{
	public class Stopper
	{
		public class LogItem
		{
			public string Description { get; set; }
			public TimeSpan Length { get; set; }
		}

		/// <summary>
		/// Taken when the instance is constructed, so the first log measures from creation.
		/// </summary>
		private TimeSpan lastTime = TimeSpan.FromTicks(DateTime.Now.Ticks);
		private List<LogItem> logs = new List<LogItem>();

		public void CreateLog( string description )
		{
			TimeSpan currentTime = TimeSpan.FromTicks( DateTime.Now.Ticks );
			logs.Add( new LogItem() { Description = description, Length = currentTime - lastTime } );
			lastTime = currentTime;
		}

		public string GetReport()
		{
			StringBuilder strB = new StringBuilder();

			foreach ( LogItem item in logs )
			{
				strB.AppendLine( item.Description + ":\t" + formatTimeSpan( item.Length ) );
			}

			return strB.ToString();
		}

		public string GetSumReport()
		{
			StringBuilder strB = new StringBuilder();

			strB.AppendLine( "Sum: \t" + formatTimeSpan( TimeSpan.FromTicks( logs.Sum( p => p.Length.Ticks ) ) ) );
			// Needs at least one log, since Average, Min and Max throw on an empty list; the
			// average is floored to whole ticks.
			long avgTicks = long.Parse( Math.Floor( logs.Average( p => p.Length.Ticks ) ).ToString() );
			strB.AppendLine( "Avg: \t" + formatTimeSpan( TimeSpan.FromTicks( avgTicks ) ) );
			strB.AppendLine( "Min: \t" + formatTimeSpan( logs.Min( p => p.Length ) ) );
			strB.AppendLine( "Max: \t" + formatTimeSpan( logs.Max( p => p.Length ) ) );

			return strB.ToString();
		}

		private string formatTimeSpan(TimeSpan timeSpan)
		{
			// Only the hours component is shown, so whole days are dropped; for example 1.5
			// seconds prints as "00:00:01:500".
			return string.Format("{0,2:00}:{1,2:00}:{2,2:00}:{3,3:000}", timeSpan.Hours, timeSpan.Minutes, timeSpan.Seconds, timeSpan.Milliseconds );
		}
	}
}
