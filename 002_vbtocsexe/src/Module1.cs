/*
 * Runs as a worker that converts VB projects or a VB script and reports progress to a window
 * through Windows messages. Main takes an action letter ("C", "F", "R" or "S") and a window
 * handle, either from the command line or from saved settings, opens the database and loops over
 * project ids. "F" only finds problems and "C" converts. "R" converts one project at a time and
 * asks the window for the next id, reading the answer from a file named after the process id.
 * Events raised by the current VBProjectFile reach ConversionEventHandler, which streams their
 * text to the window one character per message, so the static projectId, handle and action fields
 * must be set before a project is converted.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Collections;
using System.Diagnostics;
using System.IO;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

using vbtocs;

namespace vbtocsexe
{
    internal sealed class Module1
    {
        /// <summary>
        /// Message numbers sent to the window at handle, so the receiving side must use the same
        /// values; the OBJ1, OBJ2 and MSG ids come in start-then-character groups, as SaveEventData
        /// sends them.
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
        /// <summary>
        /// Backing field for m_Project; assign through the property so the event handler is moved
        /// along with it.
        /// </summary>
        private static VBProjectFile _m_Project;

        [DllImport("user32", EntryPoint = "SendMessageA", CharSet = CharSet.Ansi, SetLastError = true, ExactSpelling = true)]
        public static extern long PostMessage(IntPtr hWnd, long wMsg, long wParam, long lParam);

        public static string[] m_Args;
        private static int m_NotConverted;
        private static int m_Converted;
        private static System.Data.OleDb.OleDbConnection m_Connection;
        private static bool m_TrialLimitExceeded;

        /// <summary>
        /// Native call with pointer-sized parameters; the long-based SendMessage below narrows the
        /// message to uint and wraps the values in IntPtr.
        /// </summary>
        [DllImport("user32", EntryPoint = "SendMessageA", CharSet = CharSet.Ansi, SetLastError = true, ExactSpelling = true)]
        private static extern IntPtr SendMessageNative(IntPtr hWnd, uint wMsg, IntPtr wParam, IntPtr lParam);

        /// <summary>
        /// In a 32-bit process, new IntPtr(long) throws OverflowException for a value outside the
        /// int range.
        /// </summary>
        public static long SendMessage(IntPtr hWnd, long wMsg, long wParam, long lParam)
        {
            return SendMessageNative(hWnd, (uint)wMsg, new IntPtr(wParam), new IntPtr(lParam)).ToInt64();
        }

        /// <summary>
        /// Shared by Main, the event handler and the message helpers: projectId tags every event
        /// message, handle is the target window, action is the mode letter and currentProcessId is
        /// sent with RefreshControl events.
        /// </summary>
        private static int projectId;
        private static IntPtr handle;
        private static string action;
        private static int currentProcessId;

        [STAThread]
        public static void Main(string[] args)
        {
            try
            {
                ApplicationSettings.InitializeSettings();
                ModCommon.DetectDotNetFrameworkVersionsInstalled();
                ModCommon.DetectVisualStudioVersionsInstalled();
                ModGetTrackerData.InitializeData();

                // With arguments, args[0] is the action letter and args[1] the window handle as an
                // integer; for "C" and "F" the project ids follow from args[2].
                if (args.Length > 0)
                {
                    action = args[0];
                    handle = (IntPtr)Conversions.ToInteger(args[1]);
                }

                ArrayList projectIds = new ArrayList();
                currentProcessId = Process.GetCurrentProcess().Id;
                bool lastProjectLoaded = false;
                bool requestNextProject = false;
                {
                    // Without arguments, the saved settings supply the last project id and the
                    // handle; -1 selects script mode, and any other value converts that single
                    // project. A missing setting yields "", which fails ToInteger, and the outer
                    // catch reports it.
                    if (args.Length == 0)
                    {
                        int lastProjectId = Conversions.ToInteger(Interaction.GetSetting("vbtocs", "Settings", "LastProjectId", ""));
                        handle = (IntPtr)Conversions.ToInteger(Interaction.GetSetting("vbtocs", "Settings", "Handle", ""));

                        if (lastProjectId == -1)
                        {
                            // operate on script
                            action = "S";
                        }
                        else
                        {
                            projectIds.Add(lastProjectId);
                            action = "C";
                            // The database is opened here because lastProjectLoaded makes the
                            // later block, which would open it, be skipped.
                            ModOleDb.OpenDatabase();
                            lastProjectLoaded = true;
                        }
                    }

                    if (!lastProjectLoaded)
                    {
                        ModOleDb.OpenDatabase();

                        {
                            ModOleDb.Handle = handle;
                            ModOleDb.ExecuteSqlRemotely = false;

                            // Ids are added as argument strings and converted by ToInteger in the
                            // loop below; for "R" the list starts empty and is filled from the
                            // window.
                            if (Operators.CompareString(action, "C", false) == 0 || Operators.CompareString(action, "F", false) == 0)
                            {
                                int loopTo = args.Length - 1;
                                for (int i = 2; i <= loopTo; i++)
                                    projectIds.Add(args[i]);
                            }
                            else if (Operators.CompareString(action, "R", false) == 0) {
                                requestNextProject = true;
                            }
                        }
                    }
                }

                // Runs once for "C", "F" and "S"; for "R" it repeats while the window hands out
                // ids. When RequestProjectId returns 0, the list stays empty, requestNextProject
                // stays false and the loop ends.
                do
                {
                    if (requestNextProject)
                    {
                        int nextProjectId = RequestProjectId();
                        projectIds.Clear();
                        if (nextProjectId != 0)
                        {
                            projectIds.Add(nextProjectId);
                        }
                        requestNextProject = false;
                    }

                    ModCommon.CheckDotNetFrameworkVersion();
                    ModCommon.DetermineIfTrialVersion();

                    // projectId is set before conversion because every message sent during it
                    // carries this value.
                    foreach (object id in projectIds)
                    {
                        int prjId = Conversions.ToInteger(id);
                        projectId = prjId;
                        SendMsg(handle, VBTOCS_MSG_PROJECTID, prjId, 0);

                        if (Operators.CompareString(action, "F", false) == 0)
                        {

                            ConvertProject(prjId, true, action);
                        }
                        else if ((Operators.CompareString(action, "C", false) == 0) || (Operators.CompareString(action, "R", false) == 0))
                        {

                            ConvertProject(prjId, false, action);

                            // In "R" mode only one id is processed per pass: its assignment file
                            // is removed and the break leaves the foreach so the do loop can
                            // request the next id.
                            if (Operators.CompareString(action, "R", false) == 0)
                            {
                                DeleteProcessAssignment();
                                requestNextProject = true;
                                break;
                            }
                        }
                    }
                } while (requestNextProject);

                // Script mode runs after the loop, whose id list is empty for "S", so no project
                // is converted first.
                if (Operators.CompareString(action, "S", false) == 0)
                {

                    ConvertScript();
                }

                ModOleDb.CloseDatabase();

                // Kill ends the process right after the database is closed, and any error it
                // raises is ignored.
                try
                {
                    Process.GetCurrentProcess().Kill();
                }
                catch (Exception exx)
                {
                }
            }
            catch (Exception ex)
            {
                ModMain.HandleException(ex);

                Interaction.MsgBox(ex.ToString());
            }
        }

        /// <summary>
        /// Splits the script text kept in settings into lines on CRLF, converts it, and stores and
        /// saves the result; a failure before the assignment leaves CsScriptText unchanged and goes
        /// to HandleException.
        /// </summary>
        private static void ConvertScript()
        {
            try
            {
                string[] sText = Strings.Split(ApplicationSettings.VbScriptText, "\r\n");
                var scriptFile = new VBScriptProject(sText);

                scriptFile.DoConversion();
                ApplicationSettings.CsScriptText = scriptFile.ConvertedText();
                ApplicationSettings.SaveSettings();
            }
            catch (Exception ex)
            {
                ModMain.HandleException(ex);
            }
        }

        /// <summary>
        /// The setter detaches the handler from the old project before attaching it to the new one,
        /// so only the current project's events reach the window. Synchronized on a static member
        /// locks on the type.
        /// </summary>
        private static VBProjectFile m_Project
        {
            get
            {
                return _m_Project;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                VBProjectFile.ConversionEventEventHandler handler = ConversionEventHandler;
                if (_m_Project is object)
                {
                    _m_Project.ConversionEvent -= handler;
                }

                _m_Project = value;

                if (_m_Project is object)
                {
                    _m_Project.ConversionEvent += handler;
                }
            }
        }

        /// <summary>
        /// Starts true and is toggled by CheckBegin and CheckEnd; in "C" mode it suppresses
        /// RefreshControl events while checking.
        /// </summary>
        private static bool m_IsChecking = true;

        /// <summary>
        /// Sends this process id to the window, then expects a file named after the id in the
        /// common application data folder to hold the answer. SendMessage waits until the window
        /// has handled the message, so the file is read right after. Returns 0 when there is no
        /// file or any step fails, and 0 ends the "R" loop.
        /// </summary>
        private static int RequestProjectId()
        {
            int requestProjectId;

            try
            {
                int id = Process.GetCurrentProcess().Id;
                SendMsg(handle, VBTOCS_MSG_REQUEST_PRJID, id, 0);
                int answeredProjectId;

                string path = ModCommon.CommonApplicationDataPath() + id.ToString() + ".txt";

                if (!File.Exists(path))
                {
                    return 0;
                }

                {
                    answeredProjectId = ModCommon.ReadFileToInt(path);

                    try
                    {
                        // The file is deleted so the next request cannot read the same id again; a
                        // failed delete is reported but the id is still used.
                        File.Delete(path);
                    }
                    catch (Exception ex)
                    {
                        ModMain.HandleException(ex);
                    }
                    requestProjectId = answeredProjectId;
                }
            }
            catch (Exception ex)
            {

                requestProjectId = 0;
            }

            return requestProjectId;
        }

        /// <summary>
        /// Removes the same process-id file after an "R" conversion, ignoring errors.
        /// </summary>
        private static void DeleteProcessAssignment()
        {
            try
            {

                File.Delete(ModCommon.CommonApplicationDataPath() + Process.GetCurrentProcess().Id.ToString() + ".txt");
            }
            catch (Exception ex)
            {
            }
        }

        /// <summary>
        /// Loads the project, fills its keyword cache and finds problems. Conversion runs only when
        /// findProblemsOnly is false and the project has no critical problems, and the elapsed
        /// seconds are then stored with the project.
        /// </summary>
        private static void ConvertProject(int projectId, bool findProblemsOnly, string action)
        {
            try
            {
                DateTime startDate = DateAndTime.Now;
                // Assigning through the property attaches ConversionEventHandler before checking
                // starts, so problem events reach the window.
                m_Project = new VBProjectFile(projectId, true);

                if (Operators.CompareString(action, "R", false) == 0)
                {

                    m_Project.MultiProjectConversion = true;
                }

                m_Project.PopulateKeywordCache();
                m_TrialLimitExceeded = false;
                m_Project.FindVBCodeProblems();

                if (!findProblemsOnly && !ModMain.HasCriticalProblems(projectId))
                {

                    m_Project.DoConversion();
                    m_Project.UpdateProjectConversionStats(DateAndTime.Now.Subtract(startDate).TotalSeconds);

                    // Joins the cross-reference thread, because Main kills the process once the
                    // loop ends and that would stop the thread unfinished.
                    if (m_Project.CrossReferenceFileThread != null)
                    {
                        m_Project.CrossReferenceFileThread.Join();
                    }
                }
            }
            catch (Exception ex)
            {
                ModMain.HandleException(ex);
            }
        }

        /// <summary>
        /// CheckBegin and CheckEnd set the flag and are still forwarded. RefreshControl in "C" mode
        /// during checking is dropped. GetCurrentAssyId only stores the assembly id in
        /// ModMain.IntDropoff and sends nothing. Any exception is swallowed, so a failing event is
        /// lost silently.
        /// </summary>
        public static void ConversionEventHandler(ModCommon.ConversionEventType eventtype, object obj1, object obj2, string msg)
        {
            try
            {

                switch (eventtype)
                {

                    case ModCommon.ConversionEventType.CheckBegin:
                        {
                            m_IsChecking = true;
                            break;
                        }

                    case ModCommon.ConversionEventType.CheckEnd:
                        {
                            m_IsChecking = false;
                            break;
                        }

                    case ModCommon.ConversionEventType.RefreshControl:
                        {
                            if (Operators.CompareString(action, "C", false) == 0 && m_IsChecking)
                                return;
                            
                            break;
                        }

                    case ModCommon.ConversionEventType.GetCurrentAssyId:
                        {
                            ModMain.IntDropoff = ModOleDb.GetAssemblyId(Conversions.ToString(obj1));
                            return;
                        }
                }

                string s1 = "";
                string s2 = "";

                try
                {

                    // If Conversions.ToString cannot convert obj1, the object's own ToString is
                    // tried; obj2 has no such fallback and stays "".
                    if (obj1 is object)
                    {
                        s1 = Conversions.ToString(obj1);
                    }
                }
                catch (Exception ex)
                {

                    try
                    {

                        s1 = obj1.ToString();
                    }
                    catch (Exception ex2)
                    {
                    }
                }

                try
                {

                    if (obj2 is object)
                    {
                        s2 = Conversions.ToString(obj2);
                    }
                }
                catch (Exception ex)
                {
                }

                // For RefreshControl, obj2 is replaced by this process id.
                if (eventtype == ModCommon.ConversionEventType.RefreshControl)
                {

                    s2 = Conversions.ToString(currentProcessId);
                }

                // The event text is streamed first and VBTOCS_MSG comes last, so the window is
                // notified only after it has the whole event.
                SaveEventData(eventtype, s1, s2, msg);
                SendMsg(handle, VBTOCS_MSG, projectId, 0);
            }
            catch (Exception ex)
            {

            }
        }

        /// <summary>
        /// Each string is sent as a START message carrying projectId, followed by one message per
        /// character. Example: object1 "ab" in project 5 gives START_OBJ1 with 5, then OBJ1 with
        /// 1280 + 97 = 1377 and OBJ1 with 1378. An empty string sends only its START message.
        /// Strings.Asc can return a code above 255, which makes CombineWithProjectId throw, and the
        /// rest of the event is dropped.
        /// </summary>
        private static void SaveEventData(ModCommon.ConversionEventType eventType, string object1, string object2, string message)
        {

            SendMsg(handle, VBTOCS_MSG_START_OBJ1, projectId, 0);

            var object1Chars = object1.ToCharArray();
            
            for (int i = 0; i < object1Chars.Length; i++)
            {
                char c = object1Chars[i];

                SendMsg(handle, VBTOCS_MSG_OBJ1, CombineWithProjectId(Strings.Asc(c)), 0);
            }


            SendMsg(handle, VBTOCS_MSG_START_OBJ2, projectId, 0);

            var object2Chars = object2.ToCharArray();
            
            for (int i = 0; i < object2Chars.Length; i++)
            {
                char c = object2Chars[i];
        
                SendMsg(handle, VBTOCS_MSG_OBJ2, CombineWithProjectId(Strings.Asc(c)), 0);
            }

            SendMsg(handle, VBTOCS_MSG_START_MSG, projectId, 0);

            var messageChars = message.ToCharArray();
        
            for (int i = 0; i < messageChars.Length; i++)
            {
                char c = messageChars[i];
        
                SendMsg(handle, VBTOCS_MSG_MSG, CombineWithProjectId(Strings.Asc(c)), 0);
            }

            // The event type goes last, packed like a character, so an event type value must not
            // exceed 255.
            SendMsg(handle, VBTOCS_MSG_EVENT, CombineWithProjectId((int)eventType), 0);
        }

        private static int CombineWithProjectId(int i)
        {

            if (i > 255)
            {
                throw new Exception("cant combine int with project id: " + Conversions.ToString(i));
            }

            // Packs the project id above the low 8 bits, so one lParam carries both the project
            // and a value from 0 to 255. Example: project 5 with the character code 65 gives 5 *
            // 256 + 65 = 1345. A large project id can overflow int here, and a negative i is not
            // rejected.
            return (projectId << 8) + i;
        }

        /// <summary>
        /// The windows read the value from LParam (where a 32-bit build with the long declaration put
        /// it), so the value, given first, goes as lParam and wParam stays 0.
        /// </summary>
        private static long SendMsg(IntPtr hWnd, long wMsg, long lParam, long wParam)
        {
            return SendMessage(hWnd, wMsg, wParam, lParam);
        }


    }
}
