/*
 * Appends timestamped lines to a text file, overwriting it with a header line on the first write
 * of the run. Both methods share the one-time flag, so whichever runs first writes the header.
 * Only Log skips a message identical to the previous one.
 */
using System;
using System.IO;

namespace ForzaSpeedometer
{
    public static class PRIBEVIOLog
    {
        /// <summary>
        /// This is a relative path, so it resolves against the process working directory.
        /// </summary>
        private static readonly string LogFilePath = @"scripts\FFSlog.txt";

        private static string _lastMessage = string.Empty;
        private static DateTime _lastMessageTime = DateTime.MinValue;
        /// <summary>
        /// This is set after the first write so that later calls append instead of overwriting the
        /// file.
        /// </summary>
        private static bool _isSessionCleaned = false;

        public static void Log(string message)
        {

            try

            {
                if (!_isSessionCleaned)
                {
                    File.WriteAllText(LogFilePath, $"[--- PRIBEVIO By SampleDev: {DateTime.Now:yyyy-MM-dd HH:mm:ss} ---]{Environment.NewLine}");
                    _isSessionCleaned = true;
                }

                if (message == _lastMessage)

                {

                    // Example: the same text at t=0 s and t=3 s is written once; at t=6 s it is
                    // written again, measured from the last written copy.
                    if ((DateTime.Now - _lastMessageTime).TotalSeconds < 5.0)

                    {

                        return; // Ignorar se a mensagem repetida ocorrer em menos de 5 segundos

                    }

                }

                _lastMessage = message;
                _lastMessageTime = DateTime.Now;

                string timestamp = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss");
                File.AppendAllText(LogFilePath, $"[{timestamp}] {message}{Environment.NewLine}");
            }
            catch { }
        }

        public static void LogError(string context, Exception ex)
        {
            try
            {
                if (!_isSessionCleaned)
                {
                    File.WriteAllText(LogFilePath, $"[--- NEW GAME SESSION (CRASH): {DateTime.Now:yyyy-MM-dd HH:mm:ss} ---]{Environment.NewLine}");
                    _isSessionCleaned = true;
                }

                string timestamp = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss");
                string logEntry = $"[{timestamp}] [ERROR] {context}\nException: {ex.Message}\nTrace: {ex.StackTrace}{Environment.NewLine}";
                File.AppendAllText(LogFilePath, logEntry);
            }
            catch { }
        }
    }
}
