namespace Baustellensicherung
{
    /// <summary>
    /// The databases the program keeps in its data folder.
    /// </summary>
    public enum DatabaseType
    {
        ABS,
        PLZ,
        Adressen
    }
}
