// Stand-in for the instrument's IVI-COM driver and for the digital I/O unit it drives; neither can
// be had here. Each resource name reaches one simulated unit, which keeps its state between
// sessions as a device does. Only the members that the three programs call are here.
using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;

namespace Ivi.Driver.Interop
{
    public interface IIviDriverUtility
    {
        // Takes one entry off the instrument's error queue; code 0 when it is empty.
        void ErrorQuery(ref int ErrorCode, ref string ErrorMessage);
    }

    public interface IIviDriver
    {
        IIviDriverUtility Utility { get; }
    }
}

namespace Agilent.AgilentU2121.Interop
{
    using Ivi.Driver.Interop;

    public interface AgilentU2121 : IIviDriver
    {
        AgilentU2121Identity Identity { get; }
        AgilentU2121System System { get; }
        AgilentU2121DigitalFilter DigitalFilter { get; }
        AgilentU2121OutputChannels OutputChannels { get; }
        bool Initialized { get; }
        void Initialize(string ResourceName, bool IdQuery, bool Reset, string OptionString);
        void Close();
    }

    public class AgilentU2121Class : AgilentU2121, IIviDriverUtility
    {
        // A VISA resource descriptor: interface type and board, its address, then the resource class.
        static readonly Regex descriptor = new Regex(@"^(GPIB\d*::\d+(::\d+)?|USB\d*::\w+::\w+::(?<serial>\w+)(::\d+)?|TCPIP\d*::[^:\s]+(::[^:\s]+)?|ASRL\d*)(::INSTR)?$", RegexOptions.IgnoreCase);
        static readonly Regex simulate = new Regex(@"(^|,)\s*Simulate\s*=\s*true\s*(,|$)", RegexOptions.IgnoreCase);

        SimulatedUnit unit;

        public AgilentU2121Class()
        {
            Identity = new AgilentU2121Identity { Driver = this };
            System = new AgilentU2121System { Driver = this };
            DigitalFilter = new AgilentU2121DigitalFilter { Driver = this };
            OutputChannels = new AgilentU2121OutputChannels { Driver = this };
        }

        public AgilentU2121Identity Identity { get; }
        public AgilentU2121System System { get; }
        public AgilentU2121DigitalFilter DigitalFilter { get; }
        public AgilentU2121OutputChannels OutputChannels { get; }
        IIviDriverUtility IIviDriver.Utility => this;
        public bool Initialized => unit != null;

        internal SimulatedUnit Session => unit ?? throw new InvalidOperationException("The driver is not initialized: call Initialize first.");

        /// <summary>
        /// IdQuery is ignored in this stub, unlike an IVI driver, which with true reads the
        /// instrument's identity and fails on a model it does not support.
        /// </summary>
        public void Initialize(string ResourceName, bool IdQuery, bool Reset, string OptionString)
        {
            string resource = (ResourceName ?? "").Trim();
            Match match = descriptor.Match(resource);
            if (!match.Success && !simulate.IsMatch(OptionString ?? ""))
                throw new ArgumentException(resource.Length == 0 ? "The resource name is empty."
                    : "'" + resource + "' is not a VISA resource descriptor such as GPIB0::7::INSTR or USB0::vendor::product::serial::INSTR.");
            unit = SimulatedUnit.At(resource, match.Groups["serial"].Value);
            if (Reset) unit.Reset();
        }

        public void Close()
        {
            _ = Session;
            unit = null;
        }

        void IIviDriverUtility.ErrorQuery(ref int ErrorCode, ref string ErrorMessage)
        {
            Queue<KeyValuePair<int, string>> errors = Session.Errors;
            KeyValuePair<int, string> error = errors.Count > 0 ? errors.Dequeue() : new KeyValuePair<int, string>(0, "No error");
            ErrorCode = error.Key;
            ErrorMessage = error.Value;
        }
    }

    // What the driver's parts share: the driver whose session they act on.
    public abstract class AgilentU2121Part
    {
        internal AgilentU2121Class Driver;
        internal SimulatedUnit Unit => Driver.Session;
    }

    public class AgilentU2121Identity : AgilentU2121Part
    {
        public string Description => "Stand-in driver for the U2121 digital I/O unit, simulating the unit";
        public string Identifier => "AgilentU2121";
        public string Revision => typeof(AgilentU2121Identity).Assembly.GetName().Version.ToString();
        public string InstrumentModel => Unit.Model;
        public string InstrumentFirmwareRevision => Unit.FirmwareRevision;
    }

    public class AgilentU2121System : AgilentU2121Part
    {
        public string SerialNumber => Unit.SerialNumber;
    }

    public class AgilentU2121DigitalFilter : AgilentU2121Part
    {
        // In seconds.
        public double Interval { get => Unit.FilterInterval; set => Unit.FilterInterval = value; }
        public bool Enabled { get => Unit.FilterEnabled; set => Unit.FilterEnabled = value; }
    }

    public class AgilentU2121OutputChannels : AgilentU2121Part
    {
        public AgilentU2121OutputChannel this[string Name]
        {
            get
            {
                if (!Unit.Words.ContainsKey(Name)) throw new ArgumentException("The unit has no output channel named '" + Name + "'.");
                return new AgilentU2121OutputChannel { Driver = Driver, name = Name };
            }
        }
    }

    public class AgilentU2121OutputChannel : AgilentU2121Part
    {
        internal string name;

        public void WriteWord(int Word)
        {
            if (Word < 0 || Word > 255)
            {
                Unit.Errors.Enqueue(new KeyValuePair<int, string>(-222, "Data out of range"));
                throw new ArgumentOutOfRangeException(nameof(Word), Word, name + " takes a word from 0 to 255.");
            }
            Unit.Words[name] = Word;
        }

        public void QueryLastWord(ref int Word) => Word = Unit.Words[name];
    }

    // The simulated unit behind one resource name: two 8-bit output channels, a digital filter and an error queue.
    class SimulatedUnit
    {
        static readonly Dictionary<string, SimulatedUnit> units = new Dictionary<string, SimulatedUnit>(StringComparer.OrdinalIgnoreCase);

        internal readonly string Model = "U2121", FirmwareRevision = "1.00", SerialNumber;
        internal readonly Dictionary<string, int> Words = new Dictionary<string, int>();
        internal readonly Queue<KeyValuePair<int, string>> Errors = new Queue<KeyValuePair<int, string>>();
        internal double FilterInterval;
        internal bool FilterEnabled;

        SimulatedUnit(string serialNumber)
        {
            SerialNumber = serialNumber;
            Reset();
        }

        // The unit at a resource name, made on first use; a USB descriptor names its serial number.
        internal static SimulatedUnit At(string resource, string serialNumber)
        {
            lock (units)
            {
                if (!units.TryGetValue(resource, out SimulatedUnit unit))
                    units[resource] = unit = new SimulatedUnit(serialNumber.Length > 0 ? serialNumber : "SIM" + (units.Count + 1).ToString("D5"));
                return unit;
            }
        }

        // Back to the power-on state: outputs low, filter off.
        internal void Reset()
        {
            Words["OutputChannel1"] = Words["OutputChannel2"] = 0;
            FilterInterval = 0;
            FilterEnabled = false;
        }
    }
}
