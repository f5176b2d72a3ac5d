// Runs DriverDemo's own Main as a user starts the program, with its console captured.
using System;
using System.IO;
using System.Reflection;
using Xunit;

namespace Example1.Tests
{
    public class DriverDemoTests
    {
        [Fact]
        public void PrintsTheInstrumentAndItsErrorQueueThenClosesTheDriver()
        {
            // Saves the real console streams so the finally block can put them back even if Main
            // throws; without that, later tests in the same process would keep writing into this
            // test's StringWriter.
            TextWriter consoleOut = Console.Out;
            TextReader consoleIn = Console.In;
            var output = new StringWriter();
            try
            {
                Console.SetOut(output);
                // The expected output ends with a prompt to press Enter, so one newline is
                // supplied on standard input to let the read there return.
                Console.SetIn(new StringReader("\n"));
                // Runs the program's entry point from its assembly, loaded by name, with an empty
                // argument array, as a start with no command-line arguments.
                Assembly.Load("Example1").EntryPoint.Invoke(null, new object[] { new string[0] });
            }
            finally
            {
                Console.SetOut(consoleOut);
                Console.SetIn(consoleIn);
            }
            string printed = output.ToString();
            Assert.Contains("InstrumentModel: U2121", printed);
            Assert.Matches(@"Serial#: \S+", printed);
            // Line endings are turned into \n first, so the expected tail matches whether the
            // program wrote \r\n or \n.
            Assert.EndsWith("ErrorQuery: 0, No error\n\nClosing initialized driver...\n\nDone - Press Enter to Exit ", printed.Replace("\r\n", "\n"));
            Assert.DoesNotContain("Exception Error", printed);
        }
    }
}
