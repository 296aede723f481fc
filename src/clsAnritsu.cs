using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;

namespace DRALAVIA
{
    /// <summary>
    /// Anritsu Control/DataCollector Class
    /// </summary>
    public class clsAnritsu : IDisposable

    {

        #region Fields

        /// <summary>
        /// Rate tried first. InitializeAnritsu moves to 115200 when there is no reply at this rate,
        /// or when SetBaudRate succeeds.
        /// </summary>
        private int _BaudRate = 9600;

        private string _DeviceName = string.Empty;
        private string _DeviceSerialNum = string.Empty;

       

        // The Sweeps Collection
        private readonly colSweeps _Sweeps;

        // To Do Item Being procesed
        private clsToDo _ToDo;

        // Current Item Being processed
        private int _todoindex;

        // Private To Do Items
        private readonly List<clsToDo> mcoltodo;

        // Setup Settings
        private _Setup Setup = new _Setup();

        // To Detect redundant calls

        private bool disposedValue;

        // Check if events are subscribed
        private bool EventsSubscribed;

        #endregion Fields

        #region Public Properties

        // Connection

        public string ComPort { get; set; } = string.Empty;

        public string DeviceName => _DeviceName;

        // Returns the Analyzer's Serial Number

        public string SerialNumber => _DeviceSerialNum;

        #endregion Public Properties

        #region Private Properties

        // Wait Timer
        private readonly Timer CommWaitTimer = new Timer();

        private BackgroundWorker worker = new BackgroundWorker();

        #endregion Private Properties

        #region Constructors

        public clsAnritsu(List<clsToDo> ToDoItems, colSweeps Sweeps)

        {
            mcoltodo = ToDoItems;
            _todoindex = mcoltodo.Count;
            _Sweeps = Sweeps;
            SubscribeToEvents();
        }

        #endregion Constructors

        #region Public

        /// <summary>
        /// Meant to run as a BackgroundWorker DoWork handler. On success e.Result is the shared
        /// sweep collection; if initialisation fails it is null. The return value is always null.
        /// </summary>
        public object GetTracesAsync(BackgroundWorker bgw, DoWorkEventArgs e)
        {
            worker = bgw;

            // Initialize the Anritsu
            System.Threading.Thread.CurrentThread.Name = "Anritsu DataLogger";

            if (InitializeAnritsu())
            {
                // Iterates a snapshot, so changes to the to-do list during collection do not break
                // the loop.
                foreach (clsToDo ToDo in mcoltodo.ToList())
                {
                    System.Threading.Thread.Sleep(250);
                    // Each item runs only if cancellation is not pending, so a cancel skips the
                    // remaining items but still reaches ExitRemoteMode.
                    CollectSweepandStep(ToDo);
                }

                ExitRemoteMode(); // Return to local control

                // Return the Data as a result
                e.Result = _Sweeps;
                return null;
            }
            else
            {
                e.Result = null;
                return null;
            }
        }

        #endregion Public

        #region Private



        /// <summary>
        /// Initializes the Anritsu S362E
        /// </summary>
        /// <returns>TRUE will be returned if the Anritsu is found.</returns>
        private bool InitializeAnritsu()

        {
            // Enter Remote mode

            if (!EnterRemoteMode(true))
            {
                // No valid reply at 9600, so retry once at 115200. The instrument may still be at
                // the high rate from an earlier session.
                _BaudRate = 115200;
                if (!EnterRemoteMode(true))
                    return false;
            }

            // Set the Watchdog Time
            if (!WatchdogTimer(true))
                return false;

            // Check for the High speed Comm Mode

            if (_BaudRate == 9600 && !SetBaudRate())
                return false;

            // Get the Serial Number
            if (!GetDeviceSerialNum())
                return false;

            // Status reply is kept for the settings properties of _Setup. The setter prepends a
            // byte, so its offsets count from 1.
            Setup.RawData = QuertySystemStatus(0);

            //Exit Remote Mode
            if (!ExitRemoteMode())
                return false;

            // Initialisation leaves the instrument in local mode; each sweep re-enters remote mode
            // itself.
            return true;
        }

        /// <summary>
        /// Initializes the Sweep for collection
        /// </summary>
        /// <param name="ToDoItem">The clsToDo of the Sweep that is to be initialized</param>
        /// <returns>TRUE if OK</returns>
        private bool InitializeSweep(clsToDo ToDoItem)

        {
            // GetTrace counts successful passes on this item, so it must be set before the trace
            // is read.
            _ToDo = ToDoItem;
            if (!SetStartStopFreq(ToDoItem))
                return false;

            if (!SetPeakHold(ToDoItem.PeakHold))
                return false;

            // Returns the instrument to local control for the sweep wait. CollectSweepandStep
            // re-enters remote mode before reading the trace.
            if (!ExitRemoteMode())
                return false;

            return true;
        }

        /// <summary>
        /// Enter Remote Mode aka Remote Control
        /// </summary>
        /// <param name="Immediately">Return to Local Mode should USB Comms to the Anritsu be interrupted,
        /// primarily to free resources for Discrete Frequency Collection</param>
        /// <returns>FALSE is returned if Anritsu comms are lost</returns>
        private bool EnterRemoteMode(bool Immediately = false)

        {
            // Immediately selects EnterRemoteImmediate (0x46), otherwise EnterRemote (0x45).
            var CommandByte = Convert.ToByte(Immediately ? Command.EnterRemoteImmediate : Command.EnterRemote);

            var bytes = new List<byte> { CommandByte };

            var response = new List<byte>();

            response = Send_Recieve(bytes);

            // Only a 13-byte reply counts as success. Bytes 2 to 8 give the 7-character device
            // name.
            if (response.Count == 13)
            {
                _DeviceName = $"{(char)response[2]}{(char)response[3]}{(char)response[4]}{(char)response[5]}{(char)response[6]}{(char)response[7]}{(char)response[8]}";
                return true;
            }
            else
                return false;
        }

        /// <summary>
        /// Exit Remote Mode aka Local Control
        /// </summary>
        /// <returns>FALSE is returned if Anritsu comms are lost</returns>
        private bool ExitRemoteMode()
        {
            var bytes = new List<byte> { Convert.ToByte(Command.ExitRemote) };
            var response = new List<byte>();
            response = Send_Recieve(bytes);
            if (response.Count != 1)
                return false;

            // Success requires exactly one reply byte, and that byte must be 0xFF.
            return response[0] == 0xFF;
        }

        /// <summary>
        /// Sends GetSweep (0x11, 0x00). Only a reply of exactly 1950 bytes is a trace; anything
        /// else gives null, which colSweeps.Add ignores.
        /// </summary>
        private clsSweep GetTrace(int TraceIndex)
        {
            clsSweep Sweep = new clsSweep();

            var bytes = new List<byte> { 0x11, 0x00 };

            var response = Send_Recieve(bytes);

            if (response.Count == 1950)
            {
                Sweep.RawData = response;

                // Count the Passes for this Sweep
                var ToDo = _ToDo;
                ToDo.SucessfullPasses += 1;
                // Progress percentage is always 0; only the message carries information.
                worker.ReportProgress(0, $"Number of successfull passes={ToDo.SucessfullPasses} for toDo Item #{ToDo.ToDoNumber}");
                Application.DoEvents();

                return Sweep;
            }
            else
                return null;
        }

        /// <summary>
        /// Issues commands and reads responses from S362E
        /// </summary>
        /// <param name="Index">Mode Query Request: 0=System Status; 1=Audio Status; 2=Offset Settings; 3=MkToMkr
        /// settings; 5=RBW Auto/Manual; 6=Marker Settings; 7=Limit Settings; 12=VBW Auto/Manual; 112=Firmware Version</param>
        /// <returns>byte array of response</returns>
        private List<byte> QuertySystemStatus(int Index)

        {
            // QueryStatus command. An empty reply gives null rather than an empty list.
            var bytes = new List<byte> { 0x14, 0x00 };

            var response = new List<byte>();

            response = Send_Recieve(bytes);

            if (response.Count > 0)
                return response;
            else
                return null;
        }

        /// <summary>
        /// Order matters. Check for cancel, enter remote, configure, return to local while the
        /// instrument sweeps, re-enter remote, read, store, exit. If the first EnterRemoteMode
        /// fails, the item is skipped and no sweep is added.
        /// </summary>
        private void CollectSweepandStep(clsToDo ToDo)
        {
            if (worker.CancellationPending)
                return;

            if (!EnterRemoteMode())
                return;

            if (!InitializeSweep(ToDo))
            {
                ExitRemoteMode();
                return;
            }
            // Should force a delay for the switch and sweep to complete
            System.Threading.Thread.Sleep(ToDo.SweepDuration * 1000);

            // The wait above is SweepDuration seconds; for example 5 gives 5000 ms.
            Application.DoEvents();

            if (!EnterRemoteMode())
                return;

            var Data = GetTrace(0);

            // A failed read passes null, which Add ignores, so the collection only holds traces of
            // 1950 bytes.
            _Sweeps.Add(ref Data, ToDo.ToDoNumber);

            ExitRemoteMode();
        }

        /// <summary>
        /// Stopping on the first tick makes the timer one-shot, which ends the wait loops that poll
        /// Enabled.
        /// </summary>
        private void CommWaitTimer_Tick(object sender, EventArgs e)
        {
            CommWaitTimer.Stop();
        }

        /// <summary>
        /// Gets the Serial Number if the Anritsu
        /// Command Byte=225
        /// </summary>
        /// <returns>TRUE if OK, else FALSE</returns>
        private bool GetDeviceSerialNum()

        {
            // GetSerialNumber command. The serial number is the first 8 reply bytes, read as
            // characters.
            var bytes = new List<byte> { 0xE1, 0x01 };
            var response = new List<byte>();

            response = Send_Recieve(bytes);
            if (response.Count > 0)
            {
                _DeviceSerialNum = $"{(char)response[0]}{(char)response[1]}{(char)response[2]}{(char)response[3]}{(char)response[4]}{(char)response[5]}{(char)response[6]}{(char)response[7]}";
                return true;
            }
            else
                return false;
        }

        /// <summary>
        /// Returns the names of the traces stored in the S362e.
        /// </summary>
        /// <returns></returns>
        private bool QueryTraceNames()
        {
            List<byte> response = new List<byte>();
            List<byte> bytes = new List<byte>();

            bytes.Add(0x18);
            response = Send_Recieve(bytes);
            // Success is judged only by a final 0xFF byte.
            return response[response.Count - 1] == 0xFF;
        }

        /// <summary>
        /// Queries the Anritsu for Control or Data
        /// </summary>
        /// <param name="Commands">List of Command Bytes to be written</param>
        /// <param name="Delay">Wait time for the response. In ms.</param>
        /// <returns></returns>
        private List<byte> Send_Recieve(List<byte> Commands, int Delay = 400)

        {
            var GoodResponse = new List<byte>();

            // With no port set, the reply is empty, and every caller treats that as no reply.
            if (string.IsNullOrEmpty(ComPort)) return GoodResponse;

            var Port = new System.IO.Ports.SerialPort
            {
          
                BaudRate = _BaudRate,
                PortName = ComPort,
                Parity = System.IO.Ports.Parity.None,
                DataBits = 8,
                StopBits = System.IO.Ports.StopBits.One
            };

            Port.Open();

            byte temp = 0x00;

            // Clear Buffers
            Port.DiscardInBuffer();
            // Drops stale bytes so the reply holds only bytes from this command.
            Port.DiscardOutBuffer();

            //Setup the bytes to send
            var Buffer = new byte[Commands.Count];
            var index = 0;
            foreach (var Value in Commands)
            {
                Buffer[index] = Value;
                index += 1;
            }
            Port.Write(Buffer, 0, index);

            // Setup the Wait Time to get the Response
            CommWaitTimer.Stop();
            // The reply is whatever arrives within Delay ms. The end of a message is not detected,
            // so a longer reply is cut off at this point.
            CommWaitTimer.Interval = Delay;
            CommWaitTimer.Start();

            // Wait for the response
            while (CommWaitTimer.Enabled)
                Application.DoEvents();
            Application.DoEvents();

            var debugbytes = new System.Text.StringBuilder();

            // Reads until the receive buffer is empty. At 10 bits per byte and 115200 baud, a
            // 1950-byte trace needs about 170 ms, which fits inside the 400 ms default.
            while (Port.BytesToRead != 0)
            {
                temp = Convert.ToByte(Port.ReadByte());
                GoodResponse.Add(temp);
                debugbytes.Append(((char)temp));
            }

            Port.Close();

            return GoodResponse;
        }

        /// <summary>
        /// Sets the Serial Port's Baud Rate at the Anritsu
        /// Command Byte=197
        /// </summary>
        /// <returns>TRUE if OK, else FALSE</returns>
        private bool SetBaudRate()

        {
            // SetBaudRate command.
            var bytes = new List<byte> { 0xC5, 0x04 };

            var response = new List<byte>();

            response = Send_Recieve(bytes);
            // No reply or a 0xFF reply is taken as a switch to 115200. Any other reply keeps 9600
            // and fails initialisation.
            if (response.Count == 0)
            { _BaudRate = 115200; return true; }

            if (response[0] == 0xFF)
            {
                _BaudRate = 115200;
                return true;
            }
            _BaudRate = 9600;
            return false;
        }

        /// <summary>
        /// Configures the Paek Hold feature of the Anritsu
        /// Command byte=105
        /// </summary>
        /// <param name="Enable">Enable if TRUE, else DISable</param>
        /// <returns>TRUE if OK, else FALSE</returns>
        private bool SetPeakHold(bool Enable)

        {
            // SetPeakHold with 1 to enable and 0 to disable.
            var bytes = new List<byte> { 0x69, Convert.ToByte(Enable ? 0x01 : 0x00) };

            var response = new List<byte>();

            response = Send_Recieve(bytes);

            return response.Count == 1 && response[0] == 0xFF;
        }

        /// <summary>
        /// Sets to the ToDo Item frequency ranges on the Anritsu
        /// </summary>
        /// <param name="ToDoItem">The ToDoItem specifying the ranges</param>
        /// <returns>TRUE if OK, else FALSE</returns>
        private bool SetStartStopFreq(clsToDo ToDoItem)

        {
            // Frame is 0x63, then the 4-byte start, then the 4-byte stop: 9 bytes in all. The byte
            // order is set by ByteConversion.IntegerToByteArray.
            var bytes = new List<byte>();
            var response = new List<byte>();

            bytes.Add(0x63);

            var StartFreq = new byte[4];
            var StopFreq = new byte[4];

            // Configure the Start and Stop Freq.s
            StartFreq = ByteConversion.IntegerToByteArray(ToDoItem.StartFreq_Integer, 4);
            StopFreq = ByteConversion.IntegerToByteArray(ToDoItem.StopFreq_Integer, 4);

            bytes.AddRange(StartFreq);
            bytes.AddRange(StopFreq);

            // Uses an 800 ms reply window instead of the 400 ms default.
            response = Send_Recieve(bytes, 800);

            if (response.Count == 0)
            {
                // Try Again
                response = Send_Recieve(bytes, 800);

                if (response.Count == 0)
                {
                    // A 3-second pause before the third attempt. The method returns false even if
                    // that attempt gets a reply.
                    CommWaitTimer.Interval = 3000;
                    CommWaitTimer.Start();

                    while (CommWaitTimer.Enabled)
                        Application.DoEvents();
                    Application.DoEvents();

                    response = Send_Recieve(bytes, 800);
                    var RespLenth = response.Count;
                    return false; // sending comms may have been compromised by measurement device
                }
            }
            else
                return response[response.Count - 1] == 0xFF;
            return response[response.Count - 1] == 0xFF;
        }

        /// <summary>
        /// Iterates through the To Do Items incase the list's was traversed but not completed. This keeps the continuous
        /// data collection process Alive... As all To Do items are collected.
        /// </summary>
        /// <returns></returns>
        private int ToDoIndex()
        {
            // Cycles through 0 to Count-1 and wraps. An empty list always gives 0.
            _todoindex += 1;
            if (_todoindex >= mcoltodo.Count)
                _todoindex = 0;

            return _todoindex;
        }

        /// <summary>
        /// Enables or Disables the Watchdog timer on the Anritsu
        /// Command byte = 12
        /// </summary>
        /// <param name="Enable"></param>
        /// <returns>TRUE if OK, else FALSE</returns>
        private bool WatchdogTimer(bool Enable)
        {
            // WatchDogTimer command with 1 to enable and 0 to disable.
            var bytes = new List<byte> { 0x0C, Convert.ToByte(Enable ? 0x01 : 0x00) };

           var response = new List<byte>();

            response = Send_Recieve(bytes);

            return response.Count == 1 && response[0] == 0xFF;
        }

        #endregion Private

        #region Enums

        // Command bytes recognized by the Anritschu

        private enum Command : int
        {
            /// <summary>
            /// Each value is sent as the first byte of the command frame.
            /// </summary>
            EnterRemote = 0x45,
            EnterRemoteImmediate = 0x46,
            ExitRemote = 0xFF,
            GetSerialNumber = 0xE1,
            GetSweep = 0x11,
            QueryStatus = 0x14,
            QueryTraceNames = 0x18,
            SetBaudRate = 0xC5,
            SetCenterandSpanFreq = 0x64,
            SetPeakHold = 0x69,
            SetStartStopFreq = 0x63,
            WatchDogTimer = 0x0C
        }

        #endregion Enums

        #region Structures

        /// <summary>
        /// Holds the system status reply. Index 0 is a padding byte, so offsets match 1-based
        /// positions. Most getters return 0 when no data is present.
        /// </summary>
        private struct _Setup
        {
            #region Fields

            public List<byte> _RawData;

            #endregion Fields

            #region Public Properties

            public List<byte> RawData
            {
                get
                {return _RawData; }
                set
                {
                    _RawData = value;
                    var dummy = Convert.ToByte(0);
                    // Inserts into the list it was given, so the caller's list also gains the
                    // leading byte.
                    _RawData?.Insert(0, dummy);  // Add a byte to get a 1 offset to match the Anritsu
                    //in the documentation.
                }
            }

            public string RBW_Value
            {
                get
                {
                    // RBW code at offset 208: codes 2 to 10 are mapped, and anything else gives
                    // "Unknown".
                    switch (ByteConversion.BytesToInteger(ByteConversion.CreateDataWord(ref _RawData, 208, 4)))
                    {
                        case 2:
                            return "100 Hz";

                        case 3:
                            return "300 Hz";

                        case 4:
                            return "1 kHz";

                        case 5:
                            return "3 kHz";

                        case 6:
                            return "10 kHz";

                        case 7:
                            return "30 kHz";

                        case 8:
                            return "100 kHz";

                        case 9:
                            return "300 kHz";

                        case 10:
                            return "1 MHz";

                        default:
                            return "Unknown";
                    }
                }
            }

            public string VBW_Value

            {
                get
                {
                    // VBW code at offset 212: codes 0 to 12 are mapped, and 12 means Off.
                    switch (ByteConversion.BytesToInteger(ByteConversion.CreateDataWord(ref _RawData, 212, 4)))

                    {
                        case 0:
                            return "3 Hz";

                        case 1:
                            return "10 Hz";

                        case 2:
                            return "30 Hz";

                        case 3:
                            return "100 Hz";

                        case 4:
                            return "300 Hz";

                        case 5:
                            return "1 kHz";

                        case 6:
                            return "3 kHz";

                        case 7:
                            return "10 kHz";

                        case 8:
                            return "30 kHz";

                        case 9:
                            return "100 kHz";

                        case 10:
                            return "300 kHz";

                        case 11:
                            return "1 MHz";

                        case 12:
                            return "Off";

                        default:
                            return "Unknown";
                    }
                }
            }

            public int NumberOfDataPoints
            {
                get
                {
                    if (_RawData.Count != 0)
                        return ByteConversion.BytesToInteger(ByteConversion.CreateDataWord(ref _RawData, 2, 2));
                    else
                        return 0;
                }
            }

            public double StartFreq
            {
                get
                {
                    if (_RawData.Count != 0)
                        return ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, 4, 4)) / 1e6;
                    else
                        return 0;
                }
            }

            public double StopFreq
            {
                get
                {
                    if (_RawData.Count != 0)
                        return ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, 8, 4)) / 1e6;
                    else
                        return 0;
                }
            }

            public double CenterFreq
            {
                get
                {
                    if (_RawData.Count != 0)
                        return ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, 12, 4)) / 1e6;
                    else
                        return 0;
                }
            }

            public double FrequencySpan
            {
                get
                {
                    if (_RawData.Count != 0)
                        return ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, 16, 4)) / 1e6;
                    else
                        return 0;
                }
            }

            public double MinFreqStepSize
            {
                get
                {
                    if (_RawData.Count != 0)
                        return ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, 20, 4)) / 1e6;
                    else
                        return 0;
                }
            }

            public double ReferenceLevel
            {
                get
                {
                    if (_RawData.Count != 0)
                        return (ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, 24, 4)) - 270000) / 1e3;
                    else
                        return 0;
                }
            }

            public double ScalePerDiv
            {
                get
                {
                    if (_RawData.Count != 0)
                        return ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, 28, 4)) * 100;
                    else
                        return 0;
                }
            }

            public double Attenuation
            {
                get
                {
                    if (_RawData.Count != 0)
                        return ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, 225, 4));
                    else
                        return 0;
                }
            }

            public double ReferenceLevelOffset
            {
                get
                {
                    if (_RawData.Count != 0)
                        return ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, 248, 4));
                    else
                        return 0;
                }
            }

            #endregion Public Properties

            #region Public Methods

            /// <summary>
            /// StatusByte 1 to 7 reads offsets 265 to 271, and 8 to 9 reads offsets 275 to 276. Bit
            /// must be 0 to 7, where 0 is the least significant bit. Anything out of range gives
            /// false.
            /// </summary>
            public bool StatusBit(int StatusByte, int Bit)

            {
                int index = StatusByte;

                if (_RawData.Count != 0)
                {
                    if (Bit < 0 || Bit > 7)
                        return false;
                    switch (index)
                    {
                        case var @case when 1 <= @case && @case <= 7:
                            {
                                index = 264 + StatusByte;
                                var dstatus = new BitArray(new[] { _RawData[index] });

                                return dstatus[Bit];
                            }
                        case var case1 when 8 <= case1 && case1 <= 9:
                            {
                                index = 267 + StatusByte;
                                var bstatus = new BitArray(new[] { _RawData[index] });

                                return bstatus[Bit];
                            }
                    }
                }
                else
                    return false;
                return false;
            }

            public double Marker(int MarkerNum)

            {
                if (MarkerNum < 1 || MarkerNum > 6)
                    return 0;
                // Marker n reads a 2-byte point index at offset 32+2n-1 (marker 1 at 33, marker 6
                // at 43). That index is scaled by span/(points-1) and offset by StartFreq. For
                // example, span 100 with 551 points and index 275 gives start+50.
                if (_RawData.Count != 0)
                    return FrequencySpan / Convert.ToDouble(NumberOfDataPoints - 1) * ByteConversion.BytesTodouble(ByteConversion.CreateDataWord(ref _RawData, 32 + MarkerNum * 2 - 1, 2)) + StartFreq;
                else
                    return 0;
            }

            #endregion Public Methods
        }

        #endregion Structures

        #region IDisposable Support

        /// <summary>
        /// Clears the sweep collection and to-do list shared with the caller, including the
        /// collection handed back in e.Result.
        /// </summary>
        protected virtual void Dispose(bool disposing)

        {
            if (!disposedValue)
            {
                if (disposing)
                {
                    worker.Dispose();
                    CommWaitTimer.Dispose();
                }

                // colSweeps.Clear replaces its list, so a list already taken through ToList keeps
                // its sweeps.
                _Sweeps.Clear();

                mcoltodo.Clear();
            }

            disposedValue = true;
        }

        public void Dispose()
        {
            // Put cleanup code in Dispose(bool disposing) above.
            Dispose(true);
            // No finalizer is declared here; this only covers derived types.
            GC.SuppressFinalize(this);
        }

        #endregion IDisposable Support

        private void SubscribeToEvents()
        {
            // Guard keeps a single Tick handler even if this is called again.
            if (EventsSubscribed) return;
            EventsSubscribed = true;

            CommWaitTimer.Tick += CommWaitTimer_Tick;
        }
    }
}
