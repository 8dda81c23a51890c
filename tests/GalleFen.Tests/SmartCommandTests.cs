/*
 * Checks how SmartCommand substitutes typed @Name#x markers into its SQL text and how it reports
 * problems. Setting parameters inside Dialogs.Run captures any message boxes, and GenerateScript
 * shows the resulting SQL. The execute methods collect errors in the list passed by ref instead of
 * throwing.
 */
using System.Data;
using System.Globalization;
using Xunit;

namespace GalleFen.Tests
{
    public class SmartCommandTests
    {
        [Fact]
        public void GenerateScript_FillsEachMarkerType()
        {
            // The suffix picks the formatting, as the expected script shows: #s is quoted with
            // doubled quotes, #n is written bare, #d keeps only the date, and #t keeps the date
            // and time.
            var cmd = new SmartCommand("Update T Set Name = @Name#s, Qty = @Qty#n, Day = @Day#d, At = @At#t");
            Dialogs.Run(() =>
            {
                // The value contains another marker's text, and that text is not substituted
                // again.
                cmd.SetParameter("Name", "O'Brien @Qty#n");
                cmd.SetParameter("Qty", "12.5");
                cmd.SetParameter("Day", "2024-03-05 10:00");
                cmd.SetParameter("At", "2024-03-05 14:30:15");
            });
            Assert.Empty(Dialogs.Messages);
            Assert.Equal("Update T Set Name = 'O''Brien @Qty#n', Qty = 12.5, Day = '2024-03-05', At = '2024-03-05 14:30:15'",
                cmd.GenerateScript(cmd.SQL));

            // A null string is a database null; a double is written with a decimal point under a decimal-comma culture.
            CultureInfo culture = CultureInfo.CurrentCulture;
            // de-DE uses a decimal comma, so 12.5 written with the current culture would come out
            // as 12,5.
            CultureInfo.CurrentCulture = new CultureInfo("de-DE");
            try
            {
                var comma = new SmartCommand("Select @Name#s, @Qty#n");
                Dialogs.Run(() =>
                {
                    comma.SetParameter("Name", (string)null);
                    comma.SetParameter("Qty", 12.5);
                });
                Assert.Equal("Select NULL, 12.5", comma.GenerateScript(comma.SQL));
            }
            finally
            {
                CultureInfo.CurrentCulture = culture;
            }
        }

        [Fact]
        public void SetParameter_ReportsUnknownNameAndBadNumber()
        {
            var cmd = new SmartCommand("Select * From T Where Qty = @Qty#n");
            Dialogs.Run(() =>
            {
                cmd.SetParameter("Nope", "x");
                cmd.SetParameter("Qty", "12abc");
            });
            Assert.Equal(2, Dialogs.Messages.Count);
            Assert.Contains("Parameter Nope is not exists", Dialogs.Messages[0]);
            Assert.Contains("Qty is not a valid number", Dialogs.Messages[1]);
            // Neither call stored a value, so the marker stays in the script as written.
            Assert.Equal("Select * From T Where Qty = @Qty#n", cmd.GenerateScript(cmd.SQL));
        }

        [Fact]
        public void Execute_CollectsTheChannelError()
        {
            var errors = new EldeNixErrMsgList();
            var cmd = new SmartCommand("Select * From AcBusinessNature Where Code = @Code#s");
            // A valid value, so it is set outside Dialogs.Run with no box expected.
            cmd.SetParameter("Code", "A");

            DataTable table = cmd.ExecuteDataTable(ref errors);
            int rows = cmd.ExecuteNonQueryCommand(ref errors);

            Assert.Equal(0, table.Rows.Count);
            Assert.Equal(0, rows);
            // Both calls fail here, yet they return an empty table and zero rows, and each appends
            // one message prefixed with the name of the database call.
            Assert.Equal(2, errors.Count);
            Assert.StartsWith("DBGetTableFromSQL Exception with message: ", errors[0]);
            Assert.StartsWith("DBExecuteSQL Exception with message: ", errors[1]);
        }
    }
}
