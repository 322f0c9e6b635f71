/*
 * Runs VB-to-C# conversions and reports their events to a host window through Win32 SendMessage
 * calls, alongside a My namespace that hands out per-thread Computer, Application, User and
 * WebServices objects. ConvertProject builds a VBProjectFile and assigns it through the m_Project
 * property, which hooks ConversionEventHandler so every raised event reaches the host.
 * ConversionEventHandler turns the event's objects into strings and hands them to SaveEventData,
 * which sends them one character per message, with the static projectId packed into each wParam. A
 * project id can be asked of the host with RequestProjectId, which reads the answer back from a
 * per-process text file.
 */
namespace vbtocsexe
{
    namespace My
    {
        /// <summary>
        /// Empty console application class; the My.Application property returns a per-thread
        /// instance of it.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
        [global::System.CodeDom.Compiler.GeneratedCode("MyTemplate", "11.0.0.0")]
        class MyApplication : global::Microsoft.VisualBasic.ApplicationServices.ConsoleApplicationBase
        {
        }

        /// <summary>
        /// Per-thread instance exposed as My.Computer; it adds nothing to its base class.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
        [global::System.CodeDom.Compiler.GeneratedCode("MyTemplate", "11.0.0.0")]
        class MyComputer : global::Microsoft.VisualBasic.Devices.Computer
        {

            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            [global::System.Diagnostics.DebuggerHidden()]
            public MyComputer() : base()
            {
            }
        }
        /// <summary>
        /// Static accessors for the My objects, each backed by its own ThreadSafeObjectProvider, so
        /// every thread sees its own lazily created instance.
        /// </summary>
        [global::System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1812:AvoidUninstantiatedInternalClasses")]
        [global::Microsoft.VisualBasic.HideModuleName()]
        [global::Microsoft.VisualBasic.CompilerServices.StandardModule()]
        [global::System.CodeDom.Compiler.GeneratedCode("MyTemplate", "11.0.0.0")]
        sealed class MyProject
        {

            /// <summary>
            /// Created once per process, but the object it hands out is stored per thread, as shown
            /// in ThreadSafeObjectProvider.
            /// </summary>
            private static readonly global::vbtocsexe.My.MyProject.ThreadSafeObjectProvider<global::vbtocsexe.My.MyComputer> m_ComputerObjectProvider = new global::vbtocsexe.My.MyProject.ThreadSafeObjectProvider<global::vbtocsexe.My.MyComputer>();
            /// <summary>
            /// Each thread that reads this gets its own MyComputer, made on that thread's first
            /// read.
            /// </summary>
            [global::System.ComponentModel.Design.HelpKeywordAttribute("My.Computer")]
            internal static global::vbtocsexe.My.MyComputer Computer
            {
                [global::System.Diagnostics.DebuggerHidden()]
                get { return m_ComputerObjectProvider.GetInstance; }
            }

            /// <summary>
            /// Backing provider for My.Application; same per-thread lazy creation as the computer
            /// provider.
            /// </summary>
            private static readonly global::vbtocsexe.My.MyProject.ThreadSafeObjectProvider<global::vbtocsexe.My.MyApplication> m_AppObjectProvider = new global::vbtocsexe.My.MyProject.ThreadSafeObjectProvider<global::vbtocsexe.My.MyApplication>();
            [global::System.ComponentModel.Design.HelpKeywordAttribute("My.Application")]
            internal static global::vbtocsexe.My.MyApplication Application
            {
                [global::System.Diagnostics.DebuggerHidden()]
                get { return m_AppObjectProvider.GetInstance; }
            }

            /// <summary>
            /// Backing provider for My.User, again one User object per thread.
            /// </summary>
            private static readonly global::vbtocsexe.My.MyProject.ThreadSafeObjectProvider<global::Microsoft.VisualBasic.ApplicationServices.User> m_UserObjectProvider = new global::vbtocsexe.My.MyProject.ThreadSafeObjectProvider<global::Microsoft.VisualBasic.ApplicationServices.User>();
            [global::System.ComponentModel.Design.HelpKeywordAttribute("My.User")]
            internal static global::Microsoft.VisualBasic.ApplicationServices.User User
            {
                [global::System.Diagnostics.DebuggerHidden()]
                get { return m_UserObjectProvider.GetInstance; }
            }

            /// <summary>
            /// Backing provider for My.WebServices; the instance is created on a thread's first
            /// read.
            /// </summary>
            private static readonly global::vbtocsexe.My.MyProject.ThreadSafeObjectProvider<global::vbtocsexe.My.MyProject.MyWebServices> m_MyWebServicesObjectProvider = new global::vbtocsexe.My.MyProject.ThreadSafeObjectProvider<global::vbtocsexe.My.MyProject.MyWebServices>();
            [global::System.ComponentModel.Design.HelpKeyword("My.WebServices")]
            internal static global::vbtocsexe.My.MyProject.MyWebServices WebServices
            {
                [global::System.Diagnostics.DebuggerHidden]
                get { return m_MyWebServicesObjectProvider.GetInstance; }
            }

            /// <summary>
            /// The MyGroupCollection attribute names SoapHttpClientProtocol as the grouped type and
            /// the create and dispose helpers below as the methods used to make and clear its
            /// members.
            /// </summary>
            [global::Microsoft.VisualBasic.MyGroupCollection("System.Web.Services.Protocols.SoapHttpClientProtocol", "Create__Instance__", "Dispose__Instance__", "")]
            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            internal sealed class MyWebServices
            {
                /// <summary>
                /// Passes o through RuntimeHelpers.GetObjectValue before comparing, so a boxed
                /// value type is compared as a copy; otherwise this is plain reference equality
                /// from object.
                /// </summary>
                [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
                [global::System.Diagnostics.DebuggerHidden()]
                public override bool Equals(object o)
                {
                    return base.Equals(global::System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(o));
                }

                [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
                [global::System.Diagnostics.DebuggerHidden()]
                public override int GetHashCode()
                {
                    return base.GetHashCode();
                }

                /// <summary>
                /// Hides object.GetType with new, returning the MyWebServices type directly.
                /// </summary>
                [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
                [global::System.Diagnostics.DebuggerHidden()]
                internal new global::System.Type GetType()
                {
                    return typeof(global::vbtocsexe.My.MyProject.MyWebServices);
                }

                [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
                [global::System.Diagnostics.DebuggerHidden()]
                public override string ToString()
                {
                    return base.ToString();
                }

                /// <summary>
                /// Lazy creation helper: returns the given instance unchanged, or a fresh T when it
                /// is null, so a member is built on first use.
                /// </summary>
                [global::System.Diagnostics.DebuggerHidden()]
                private static T Create__Instance__<T>(T instance) where T : new()
                {
                    if (instance == null)
                        return new T();
                    return instance;
                }

                /// <summary>
                /// Clears the caller's reference by setting it to default(T); nothing is disposed
                /// here.
                /// </summary>
                [global::System.Diagnostics.DebuggerHidden()]
                private void Dispose__Instance__<T>(ref T instance)
                {
                    instance = default(T);
                }

                [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
                [global::System.Diagnostics.DebuggerHidden()]
                public MyWebServices() : base()
                {
                }
            }

            /// <summary>
            /// Per-thread lazy holder: the value lives in a ThreadStatic static field, so it is
            /// kept per thread and per closed type T, not per provider instance.
            /// </summary>
            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            [global::System.Runtime.InteropServices.ComVisible(false)]
            internal sealed class ThreadSafeObjectProvider<T> where T : new()
            {
                /// <summary>
                /// ThreadStatic gives each thread its own copy starting at default(T); because the
                /// field is static, two providers with the same T share one value on a thread.
                /// </summary>
                [global::System.ThreadStatic()]
                private static T m_ThreadStaticValue;

                /// <summary>
                /// Returns this thread's instance, creating it with new T() on the first read;
                /// threads never share an instance, so no locking is needed.
                /// </summary>
                internal T GetInstance
                {
                    [global::System.Diagnostics.DebuggerHidden()]
                    get
                    {
                        // For a value type T this comparison with null is always false, so the
                        // default value is returned without calling new T().
                        if (m_ThreadStaticValue == null)
                        {
                            m_ThreadStaticValue = new T();
                        }
                        return m_ThreadStaticValue;
                    }
                }

                [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
                [global::System.Diagnostics.DebuggerHidden()]
                public ThreadSafeObjectProvider() : base()
                {
                }
            }
        }
    }
}
namespace vbtocsexe
{
    using System;
    using System.Data.OleDb;
    using System.Diagnostics;
    using System.IO;
    using System.Runtime.InteropServices;
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using vbtocs5;
    using static vbtocs5.ModCommon;
    using static vbtocs5.ModMain;
    using static vbtocs5.ModOleDb;

    /// <summary>Class Module1</summary>
    [StandardModule]
    internal sealed class Module1
    {
        /// <summary>
        /// Window message ids sent to the host through SendMsg; the START, character and EVENT ids
        /// make up the sequence built in SaveEventData.
        /// </summary>
        public const long VBTOCS_MSG = 23478L;
        public const long VBTOCS_MSG_START_OBJ1 = 23479L;
        public const long VBTOCS_MSG_OBJ1 = 23480L;
        public const long VBTOCS_MSG_END_OBJ1 = 23481L;
        public const long VBTOCS_MSG_START_OBJ2 = 23482L;
        public const long VBTOCS_MSG_OBJ2 = 23483L;
        public const long VBTOCS_MSG_END_OBJ2 = 23484L;
        public const long VBTOCS_MSG_START_MSG = 23485L;
        public const long VBTOCS_MSG_MSG = 23486L;
        public const long VBTOCS_MSG_END_MSG = 23487L;
        public const long VBTOCS_MSG_EVENT = 23488L;
        public const long VBTOCS_MSG_PROJECTID = 23489L;
        public const long VBTOCS_MSG_REQUEST_PRJID = 23491L;
        public const long VBTOCS_MSG_EXECSQL = 23492L;
        public const long VBTOCS_MSG_EXECSQL_RETURN_DATATABLE = 23493L;
        public const long VBTOCS_MSG_GET_ASSEMBLY_ID = 23494L;

        /// <summary>Def vbtocs5.VBProjectFile</summary>
        private static vbtocs5.VBProjectFile _m_Project;

        /// <summary>String</summary>
        public static string[] m_Args;

        private static int m_NotConverted;

        private static int m_Converted;

        private static OleDbConnection m_Connection;

        /// <summary>
        /// Reset to false at the start of every ConvertProject run.
        /// </summary>
        private static bool m_TrialLimitExceeded = false;
        /// <summary>
        /// Packed into the high bits of each character message by CombineWithProjectId and sent as
        /// wParam of VBTOCS_MSG; locals and parameters named projectId in the methods below shadow
        /// it and leave it unchanged.
        /// </summary>
        private static int projectId = 0;
        /// <summary>
        /// Target window for every SendMsg call; it starts as IntPtr.Zero.
        /// </summary>
        private static IntPtr handle = default;
        /// <summary>
        /// Read by ConversionEventHandler: when it is "C", ConvertedFileInfo events raised while
        /// checking are dropped.
        /// </summary>
        private static string action = null;
        /// <summary>
        /// Sent as object2 of ConvertedFileInfo events, in place of the event's own second object.
        /// </summary>
        private static int currentProcessId;

        /// <summary>
        /// Wrapper around _m_Project that moves the ConversionEvent subscription along with the
        /// value, so only the current project reports to ConversionEventHandler.
        /// </summary>
        private static vbtocs5.VBProjectFile m_Project
        {
            get
            {
                return _m_Project;
            }

            // Synchronized on a static accessor locks on the type, so two threads cannot swap
            // projects and subscriptions at the same time.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                // A fresh delegate is fine for removal, because delegates with the same target and
                // method compare equal, so -= still unhooks the handler added earlier.
                var ConversionEventEventHandler = new vbtocs5.VBProjectFile.ConversionEventEventHandler(ConversionEventHandler);
                // Unhooks the old project first; without this a replaced project would keep
                // sending events to the host.
                if (_m_Project != null)
                {
                    _m_Project.ConversionEvent -= ConversionEventEventHandler;
                }

                _m_Project = value;
                if (_m_Project != null)
                {
                    _m_Project.ConversionEvent += ConversionEventEventHandler;
                }
            }
        }

        /// <summary>
        /// Converts the VB script stored in ApplicationSettings and saves the C# result back to the
        /// settings; any failure goes to ModMain.HandleException.
        /// </summary>
        private static void ConvertScript()
        {
            try
            {
                var sb = default(string);
                VBScriptProject proj;
                var it = vbtocs5.ApplicationSettings.VbScriptText;

                // Split on CRLF only, so the project gets one array entry per line; a lone LF
                // stays inside a line.
                var temp_Array = Strings.Split(it, "\r\n");

                // The cast calls DoConversion as declared on VBProjectFile; ConvertedText is read
                // only after it returns.
                proj = new VBScriptProject(temp_Array);
                ((vbtocs5.VBProjectFile)proj).DoConversion();
                sb = proj.ConvertedText();
                vbtocs5.ApplicationSettings.CsScriptText = sb;
                vbtocs5.ApplicationSettings.SaveSettings();
            }
            catch (Exception ex)
            {
                // SetProjectError and ClearProjectError keep the Visual Basic Err object in step
                // with the caught exception.
                ProjectData.SetProjectError(ex);
                Exception e = ex;
                ModMain.HandleException(e);
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Asks the host for a project id and reads its reply from a file named after this process
        /// id; it returns 0 when no file exists or on any error.
        /// </summary>
        private static int RequestProjectId()
        {
            int result;
            try
            {
                string path;
                int convertId = Process.GetCurrentProcess().Id;
                // SendMessage blocks until the host's window procedure returns, so the reply file
                // is checked only after the host has handled the request.
                SendMsg(handle, VBTOCS_MSG_REQUEST_PRJID, convertId, 0);
                // For process id 4120 the path is CommonApplicationDataPath() followed by
                // "4120.txt"; DeleteProcessAssignment builds the same path.
                path = ModCommon.CommonApplicationDataPath() + convertId.ToString() + ".txt";
                if (!File.Exists(path))
                {
                    result = 0;
                    return result;
                }

                int projectId = ModCommon.ReadFileToInt(path);
                // The file is removed after it has been read so a later request does not pick up a
                // stale id; a failed delete is reported, but the id read is still returned.
                try
                {
                    File.Delete(path);
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    Exception e_d = ex;
                    ModMain.HandleException(e_d);
                    ProjectData.ClearProjectError();
                }

                result = projectId;
            }
            catch (Exception ex1)
            {
                // Outer failures, including a failed read, give 0 without calling HandleException.
                ProjectData.SetProjectError(ex1);
                Exception e = ex1;
                result = 0;
                ProjectData.ClearProjectError();
            }

            return result;
        }

        /// <summary>
        /// Removes this process's id file and ignores any error, such as the file already being
        /// gone.
        /// </summary>
        private static void DeleteProcessAssignment()
        {
            Exception e;
            try
            {
                File.Delete(ModCommon.CommonApplicationDataPath() + Process.GetCurrentProcess().Id.ToString() + ".txt");
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                e = ex;
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Loads the project by id, checks it for problems, and converts it unless findProblemsOnly
        /// is set or ModMain reports critical problems; its events reach the host through the
        /// m_Project setter.
        /// </summary>
        private static void ConvertProject(int projectId, bool findProblemsOnly, string action)
        {
            bool cancelConversion;
            DateTime dtpStart;
            Exception ex2;
            try
            {
                dtpStart = DateAndTime.Now;
                // Assigning through the property subscribes ConversionEventHandler before any
                // checking starts, so check events are reported as well.
                m_Project = new vbtocs5.VBProjectFile(projectId, true);
                // The action "R" marks the run as part of a multi-project conversion; any other
                // value leaves the flag as constructed.
                if (Operators.CompareString(action, "R", false) == 0)
                    m_Project.MultiProjectConversion = true;
                // The keyword cache is filled before FindVBCodeProblems runs.
                m_Project.PopulateKeywordCache();
                m_TrialLimitExceeded = false;
                m_Project.FindVBCodeProblems();
                // In check-only mode the method returns here, after problem finding and before
                // conversion or stats.
                if (findProblemsOnly)
                    return;
                cancelConversion = false;
                // Critical problems found by the check cancel the conversion; the project then
                // gets no stats update.
                cancelConversion = ModMain.HasCriticalProblems(projectId);
                if (!cancelConversion)
                {
                    m_Project.DoConversion();
                    // Elapsed time is measured from dtpStart, so it includes loading and checking;
                    // a run begun at 10:00:00 and ending at 10:00:12.5 records 12.5 seconds.
                    m_Project.UpdateProjectConversionStats(DateAndTime.Now.Subtract(dtpStart).TotalSeconds);
                    // Joining the cross-reference thread keeps this method from returning before
                    // that thread is done.
                    if (m_Project.CrossReferenceFileThread != null)
                        m_Project.CrossReferenceFileThread.Join();
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ex2 = ex;
                ModMain.HandleException(ex2);
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Set by the StartCheckProject and EndCheckProject events; it starts true, so events
        /// before any EndCheckProject count as checking.
        /// </summary>
        private static bool m_IsChecking = true;

        /// <summary>Conversion event handler: passes the event data on to the host window.</summary>
        /// <param name="eventtype">type of the conversion event</param>
        /// <param name="obj1">first event object</param>
        /// <param name="obj2">second event object</param>
        /// <param name="msg">event message</param>
        public static void ConversionEventHandler(vbtocs5.ModCommon.ConversionEventType eventtype, object obj1, object obj2, string msg)
        {
            string object1;
            string object2;
            try
            {
                // Most events fall through to be sent to the host; ProjectAssemblyId and some
                // ConvertedFileInfo events return early and send nothing.
                switch (eventtype)
                {

                    case vbtocs5.ModCommon.ConversionEventType.StartCheckProject:
                        {
                            m_IsChecking = true;
                            break;
                        }

                    case vbtocs5.ModCommon.ConversionEventType.EndCheckProject:
                        {
                            m_IsChecking = false;
                            break;
                        }

                    case vbtocs5.ModCommon.ConversionEventType.ConvertedFileInfo:
                        {
                            // With action "C", file info raised during checking is dropped, so the
                            // host only gets file info from outside the check phase.
                            if (Operators.CompareString(action, "C", false) == 0 && m_IsChecking)
                                return;
                            break;
                        }

                    case vbtocs5.ModCommon.ConversionEventType.ProjectAssemblyId:
                        {
                            // Looks up the assembly id by the name in obj1 and leaves it in
                            // ModMain.IntDropoff for the code that raised the event.
                            string s1 = Conversions.ToString(obj1);
                            ModMain.IntDropoff = ModOleDb.GetAssemblyId(s1);
                            return;
                        }
                }

                // Null objects are sent as empty strings, so the host always gets the START
                // markers even with no characters after them.
                object1 = "";
                object2 = "";
                try
                {
                    if (obj1 != null)
                    {
                        object1 = Conversions.ToString(obj1);
                    }
                }
                catch (Exception ex1)
                {
                    ProjectData.SetProjectError(ex1);
                    Exception e1 = ex1;
                    // If Conversions.ToString cannot convert obj1, its own ToString is tried; if
                    // that fails too, object1 stays empty.
                    try
                    {
                        object1 = obj1.ToString();
                    }
                    catch (Exception ex2)
                    {
                        ProjectData.SetProjectError(ex2);
                        Exception e2 = ex2;
                        ProjectData.ClearProjectError();
                    }
                    ProjectData.ClearProjectError();
                }

                // obj2 has no ToString fallback: if it cannot be converted it is sent as an empty
                // string.
                try
                {
                    if (obj2 != null)
                    {
                        object2 = Conversions.ToString(obj2);
                    }
                }
                catch (Exception ex3)
                {
                    ProjectData.SetProjectError(ex3);
                    Exception e3 = ex3;
                    ProjectData.ClearProjectError();
                }

                if (eventtype == vbtocs5.ModCommon.ConversionEventType.ConvertedFileInfo)
                {
                    object2 = Conversions.ToString(currentProcessId);
                }

                // SaveEventData sends the parts first, and the VBTOCS_MSG notice follows with
                // projectId as wParam; any exception, including one from CombineWithProjectId,
                // skips the rest and is dropped.
                SaveEventData(eventtype, object1, object2, msg);
                SendMsg(handle, VBTOCS_MSG, projectId, 0);
            }

            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception e = ex;
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Sends the event to the host as a message stream: a START marker with projectId, then
        /// each character of object1, object2 and message as its own message, and last the event
        /// type.
        /// </summary>
        private static void SaveEventData(ModCommon.ConversionEventType eventType, string object1, string object2, string message)
        {
            // Markers carry the bare projectId, while each character message carries projectId and
            // the character code packed by CombineWithProjectId.
            SendMsg(handle, VBTOCS_MSG_START_OBJ1, projectId, 0);
            foreach (char c in object1.ToCharArray())
                SendMsg(handle, VBTOCS_MSG_OBJ1, CombineWithProjectId(Strings.Asc(c)), 0);
            SendMsg(handle, VBTOCS_MSG_START_OBJ2, projectId, 0);
            foreach (char c in object2.ToCharArray())
                SendMsg(handle, VBTOCS_MSG_OBJ2, CombineWithProjectId(Strings.Asc(c)), 0);
            SendMsg(handle, VBTOCS_MSG_START_MSG, projectId, 0);
            foreach (char c in message.ToCharArray())
                SendMsg(handle, VBTOCS_MSG_MSG, CombineWithProjectId(Strings.Asc(c)), 0);
            // The event type is sent last, so the host has every string part by the time this
            // message arrives.
            SendMsg(handle, VBTOCS_MSG_EVENT, CombineWithProjectId((int)eventType), 0);
        }

        // binary operator encapsulates projectId into int16
        private static int CombineWithProjectId(int i)
        {
            // Only values 0 to 255 fit in the low byte; Strings.Asc can return a larger code for a
            // double-byte character, and that throws here.
            if (i > 255)
            {
                throw new Exception("cant combine int with project id: " + Conversions.ToString(i));
            }

            // The projectId goes into the bits above the low byte: projectId 3 and 'A' (65) give 3
            // shifted left 8 = 768, plus 65 = 833.
            int result = projectId << 8;
            result += i;
            return result;
        }

        private static long SendMsg(IntPtr hWnd, long wMsg, long wParam, long lParam)
        {
            // wMsg is cast to uint unchecked, and wParam and lParam become IntPtr, to match the
            // native signature; the IntPtr result is widened to long.
            return SendMessageNative(hWnd, unchecked((uint)wMsg), new IntPtr(wParam), new IntPtr(lParam)).ToInt64();
        }

        [DllImport("user32", EntryPoint = "SendMessageA", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
        public static extern long PostMessage(IntPtr hWnd, long wMsg, long wParam, long lParam);

        [DllImport("user32", EntryPoint = "SendMessageA", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
        public static extern long SendMessage(IntPtr hWnd, long wMsg, long wParam, long lParam);

        /// <summary>
        /// The private import used by SendMsg; its uint and IntPtr parameters follow the pointer
        /// width of the running process.
        /// </summary>
        [DllImport("user32", EntryPoint = "SendMessageA", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
        private static extern IntPtr SendMessageNative(IntPtr hWnd, uint wMsg, IntPtr wParam, IntPtr lParam);
    }
}
