using System;
using Agilent.AgilentU2121.Interop;

namespace Example1
{
    class DriverDemo
    {
        [STAThread]
        static void Main(string[] args)
        {
            //***************************** Declaration or Setup Section *****************************
            // Setup Initialize arguments
            string resource = "GPIB0::7::INSTR";  //Change this to a valid resource descriptor for your instrumment
            // Simulate=true lets the driver run without hardware, so the resource string need not
            // name a connected instrument.
            string opts = "Simulate=true";
            opts += ", QueryInstrStatus=true";
            opts += ", DriverSetup= Trace=false, TraceName=TraceOut";

            // ******************* Get generic handles for optional extension interfaces ********************
            // Specific instrument drivers override properties with strongly-typed versions.

            AgilentU2121 specific = new AgilentU2121Class();

            // Identity description, identifier and revision are printed before Initialize; they
            // come from the driver itself, not the instrument.
            try
            {
                // Use IIviDriver Identity extension interface to get identity information
                System.Console.WriteLine(@"Description:" + '\n' + specific.Identity.Description);
                System.Console.Write("Identifier:  " + specific.Identity.Identifier);
                System.Console.WriteLine("  Revision: " + specific.Identity.Revision);

                // ********************************** Main Section *************************************
                // call the IIviDriver Initialize method
                specific.Initialize(resource, false, false, opts);

                // Use the Identity interface to get instrument identity information
                System.Console.Write("InstrumentModel: " + specific.Identity.InstrumentModel);
                System.Console.Write("  FirmwareRevision: " + specific.Identity.InstrumentFirmwareRevision);
                // Serial number is read through System rather than Identity.
                System.Console.WriteLine("  Serial#: " + specific.System.SerialNumber);

                // Use IIviDriver Utility extension interface to check instrument errors
                ReadInstrumentErrors(specific);
            }
            catch (Exception ex)
            {
                // Any failure lands here, yet the Initialized check below still runs, so a
                // connected driver is closed even after an error.
                System.Console.WriteLine("\nException Error:\n  " + ex.Message);
            }

            // ********************************* Closing Section ***********************************
            // close the driver
            if (specific.Initialized)  // only close if driver is Initialized
            {
                System.Console.WriteLine("\nClosing initialized driver...");
                specific.Close();
            }
            System.Console.Write("\nDone - Press Enter to Exit ");
            System.Console.ReadLine();
        }
        private static void ReadInstrumentErrors(Ivi.Driver.Interop.IIviDriver IviDrvr)
        {
            // The seed must be nonzero so the loop body runs at least once; the first ErrorQuery
            // call then overwrites it with the instrument's real code.
            int ecode = 999; // any nozero arbitrary number
            string message = null;

            // read error queue until it is empty
            System.Console.WriteLine();
            // Each ErrorQuery removes one entry, so the loop ends only when the instrument reports
            // code 0; the final line printed is always that zero entry.
            while (ecode != 0)
            {
                IviDrvr.Utility.ErrorQuery(ref ecode, ref message);
                System.Console.WriteLine("ErrorQuery: {0}, {1}", ecode, message);
            }
        }
    }
}
