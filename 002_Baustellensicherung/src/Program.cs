/*
 * Starts the application. It first registers German texts for DotNetBar controls and sets the
 * default message box position. It then checks the license and makes sure the database directory
 * and the ABS, PLZ and Adressen databases exist and have the expected version. Finally it opens
 * PlanGenerationForm on the message loop. Every setup failure shows an error box and returns from
 * Main, so the main form is never opened; if the license check fails, Main ends without any
 * message.
 */
using SydeLio;
using Baustellensicherung.Properties;
using Baustellensicherung.Utilities;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Metro;
using DevComponents.DotNetBar.Rendering;
using DevComponents.DotNetBar.SuperGrid;
using DevComponents.DotNetBar.SuperGrid.Style;
using GMap.NET;
using GMap.NET.WindowsForms;
using GMap.NET.WindowsForms.Markers;
using MigraDoc.DocumentObjectModel;
using MigraDoc.DocumentObjectModel.Tables;
using MigraDoc.Rendering;
using PdfSharp.Pdf;
using ZalveVan;
using System;
using System.Windows.Forms;
using System.Drawing.Design;
using Devart.Data.SQLite;
using static Baustellensicherung.PlanGenerationForm;
using System.Net.Mail;
using System.Drawing.Drawing2D;

namespace Baustellensicherung
{
    /// <summary>
    /// Holds only the process entry point and the translation handler that Main hooks into
    /// DotNetBar before any form is created.
    /// </summary>
    static class Program
    {

        /// <summary>
        /// Windows Forms needs a single-threaded apartment on the UI thread for COM-based features
        /// such as the clipboard, drag-and-drop and common dialogs.
        /// </summary>
        [STAThread]
        static void Main(string[] args)
        {
            // Default-Startingposition für MessageBoxEx setzen
            MessageBoxEx.DefaultStartPosition = System.Windows.Forms.FormStartPosition.CenterParent;



            // Event-Handler registrieren um Strings zu übersetzen
            DevComponents.DotNetBar.LocalizationKeys.LocalizeString += new DevComponents.DotNetBar.DotNetBarManager.LocalizeStringEventHandler(LocalizeString);


            // Both calls must come before the first window is created;
            // SetCompatibleTextRenderingDefault throws if a window already exists.
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);


            //check Lizenz
            if (Utils.CheckLicense())
            {
                // 1. Prüfung, ob die Datenbankstruktur im der Programmversion entspricht
                // wenn der Datenbankordner nicht existiert, muß er neu angelegt werden und es müssen alle Datenbanken kopiert werden
                if (!DatabaseManager.DatabaseDirectoryExists())
                {
                    // The error text comes back from DatabaseManager through the ref parameter and
                    // is shown with the path in the message box.
                    string errorStr = "";
                    // A freshly created directory is empty, so this branch copies all three
                    // databases without checking their existence or version.
                    if (!DatabaseManager.CreateDatabaseDirectory(ref errorStr))
                    {
                        DevComponents.DotNetBar.MessageBoxEx.Show(string.Format("Fehler beim Anlegen des Datenbankverzeichnisses {0}!\r\n{1}", DatabaseManager.GetDatabaseDirectory(), errorStr), "FSV-ABS", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                        // Returning here ends Main before Application.Run, so the program exits
                        // after the message box is closed.
                        return;
                    }

                    // ABS-Db kopieren
                    errorStr = "";
                    // The copies run in order ABS, PLZ, Adressen; a failure stops the sequence, so
                    // later databases are not copied.
                    if (!DatabaseManager.CopyDatabase(DatabaseType.ABS, ref errorStr))
                    {
                        DevComponents.DotNetBar.MessageBoxEx.Show(string.Format("Fehler beim Kopieren der ABS-Datenbank!\r\n{0}", errorStr), "FSV-ABS", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                        return;
                    }

                    // PLZ-Db kopieren
                    errorStr = "";
                    if (!DatabaseManager.CopyDatabase(DatabaseType.PLZ, ref errorStr))
                    {
                        DevComponents.DotNetBar.MessageBoxEx.Show(string.Format("Fehler beim Kopieren der PLZ-Datenbank!\r\n{0}", errorStr), "FSV-ABS", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                        return;
                    }
                    // Adressen-DB kopieren
                    errorStr = "";
                    if (!DatabaseManager.CopyDatabase(DatabaseType.Adressen, ref errorStr))
                    {
                        DevComponents.DotNetBar.MessageBoxEx.Show(string.Format("Fehler beim Kopieren der Adressen-Datenbank!\r\n{0}", errorStr), "FSV-ABS", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                        return;
                    }
                }
                else
                {
                    // wenn Datenbankordner existiert muss nur geprüft werden, ob alle Dateibanken vorhanden sind und deren Version im Programm entspricht
                    // ABS-Db
                    if (!DatabaseManager.DatabaseExists(DatabaseType.ABS))
                    {
                        string errorStr = "";
                        if (!DatabaseManager.CopyDatabase(DatabaseType.ABS, ref errorStr))
                        {
                            DevComponents.DotNetBar.MessageBoxEx.Show(string.Format("Fehler beim Kopieren der ABS-Datenbank!\r\n{0}", errorStr), "FSV-ABS", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                            return;
                        }
                    }
                    else
                    {
                        // The required ABS version is fixed in code at 3, and any other value
                        // triggers a copy, whether it is lower or higher. For example, version 2
                        // is copied again and version 3 is kept.
                        if (DatabaseManager.GetDatabaseVersion(DatabaseType.ABS) != 3)
                        {
                            string errorStr = "";
                            // The copy is only attempted when the version check fails, so a
                            // current ABS database is left untouched.
                            if (!DatabaseManager.CopyDatabase(DatabaseType.ABS, ref errorStr))
                            {
                                DevComponents.DotNetBar.MessageBoxEx.Show(string.Format("Fehler beim Kopieren der ABS-Datenbank!\r\n{0}", errorStr), "FSV-ABS", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                                return;
                            }
                        }
                    }



                    // PLZ-Db
                    if (!DatabaseManager.DatabaseExists(DatabaseType.PLZ))
                    {
                        string errorStr = "";
                        if (!DatabaseManager.CopyDatabase(DatabaseType.PLZ, ref errorStr))
                        {
                            DevComponents.DotNetBar.MessageBoxEx.Show(string.Format("Fehler beim Kopieren der PLZ-Datenbank!\r\n{0}", errorStr), "FSV-ABS", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                            return;
                        }
                    }
                    else
                    {
                        // Unlike ABS, the expected PLZ version is read from the application
                        // settings, so raising PLZDatabaseVersion there makes the next start copy
                        // the PLZ database again.
                        if (DatabaseManager.GetDatabaseVersion(DatabaseType.PLZ) != Settings.Default.PLZDatabaseVersion)
                        {
                            string errorStr = "";
                            if (!DatabaseManager.CopyDatabase(DatabaseType.PLZ, ref errorStr))
                            {
                                DevComponents.DotNetBar.MessageBoxEx.Show(string.Format("Fehler beim Kopieren der PLZ-Datenbank!\r\n{0}", errorStr), "FSV-ABS", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                                return;
                            }

                        }

                    }


                    // Adressen-DB
                    if (!DatabaseManager.DatabaseExists(DatabaseType.Adressen))
                    {
                        // The Adressen database is checked only for existence and not for version,
                        // so an existing file is never replaced at startup.
                        string errorStr = "";
                        if (!DatabaseManager.CopyDatabase(DatabaseType.Adressen, ref errorStr))
                        {
                            DevComponents.DotNetBar.MessageBoxEx.Show(string.Format("Fehler beim Kopieren der Adressen-Datenbank!\r\n{0}", errorStr), "FSV-ABS", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                            return;
                        }
                    }

                }
                // Only the first argument is passed on and any further arguments are ignored; with
                // no arguments the form receives an empty string.
                if (args.Length == 0)
                {
                    Application.Run(new PlanGenerationForm(""));
                }
                else
                {
                    Application.Run(new PlanGenerationForm(args[0]));
                }

            }
        }

        /// <summary>
        /// Called by DotNetBar for each text it needs. Every key is compared in turn, and a match
        /// sets the German value and marks the event as handled. Keys not listed here leave the
        /// event unchanged, so the library keeps its own text for them.
        /// </summary>
        private static void LocalizeString(object sender, DevComponents.DotNetBar.LocalizeEventArgs e)
        {
            // DateTimePicker Texte übersetzen
            if (e.Key == LocalizationKeys.MonthCalendarTodayButtonText)
            {
                // The label for the month calendar's today button.
                e.LocalizedValue = "Heute";
                e.Handled = true;
            }

            // MassageBox-Texte übersetzen
            if (e.Key == LocalizationKeys.MessageBoxYesButton)
            {
                // The Yes, No and Cancel texts apply to every MessageBoxEx that shows these
                // buttons, including the error dialogs in Main.
                e.LocalizedValue = "Ja";
                e.Handled = true;
            }
            if (e.Key == LocalizationKeys.MessageBoxNoButton)
            {
                e.LocalizedValue = "Nein";
                e.Handled = true;
            }
            if (e.Key == LocalizationKeys.MessageBoxCancelButton)
            {
                e.LocalizedValue = "Abbrechen";
                e.Handled = true;
            }

            // DateTimePicker Texte übersetzen

            if (e.Key == LocalizationKeys.MonthCalendarClearButtonText)
            {
                // The label for the month calendar's clear button.
                e.LocalizedValue = "Löschen";
                e.Handled = true;
            }

            if (e.Key == LocalizationKeys.TimeSelectorClearButton)
            {
                // The time selector's clear button gets the label "Reset".
                e.LocalizedValue = "Reset";
                e.Handled = true;
            }

            if (e.Key == LocalizationKeys.TimeSelectorHourLabel)
            {
                // The hour and minute labels of the time selector are translated the same way.
                e.LocalizedValue = "Stunde";
                e.Handled = true;
            }

            if (e.Key == LocalizationKeys.TimeSelectorMinuteLabel)
            {
                e.LocalizedValue = "Minute";
                e.Handled = true;
            }
        }
    }
}
