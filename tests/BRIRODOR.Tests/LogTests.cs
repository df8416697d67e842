/*
 * Checks that Log.This.LogError appends a line of the form "yyyy.MM.dd HH:mm:ss - source: message"
 * to errors.log in the program folder.
 */
using System;
using System.IO;
using BRIRODOR.Utility;
using Xunit;

namespace BRIRODOR.Tests
{
    public class LogTests
    {
        [Fact]
        public void LogError_AppendsADatedLineToErrorsLogBesideTheProgram()
        {
            string file = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "errors.log");
            string marker = Guid.NewGuid().ToString("N");

            Log.This.LogError("LogTest", marker);

            // Array.Find gives null when no line holds the marker, and Assert.Matches then fails.
            string line = Array.Find(File.ReadAllLines(file), l => l.Contains(marker));
            Assert.Matches(@"^\d{4}\.\d\d\.\d\d \d\d:\d\d:\d\d - LogTest: " + marker + "$", line);
        }
    }
}
