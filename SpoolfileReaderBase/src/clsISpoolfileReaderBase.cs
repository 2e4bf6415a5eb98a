using System;

//***********************************************************************************************
// Bur This File for the one of the intrfaces you will need to implement for your spoolfile readers
namespace SpoolfileReaderBase
{
    /// <summary>
    /// Contract for spool file readers; implementations report the page count of a spooled
    /// document.
    /// </summary>
    public interface ISpoolfileReaderBase
    {
        # region Class Inteface - Provides information about the spoolfile names and details
        int GetTruePageCount(string SpoolFileName);

        #endregion
    }
    /// <summary>
    /// Raised when the requested spool file cannot be found; carries no message or inner exception.
    /// </summary>
    public class SpoolfileReaderFileNotFoundException : ApplicationException
    {
        public SpoolfileReaderFileNotFoundException()
        {
        }
    }
}
