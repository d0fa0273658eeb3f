namespace EFatura
{
    /// <summary>
    /// The kind of electronic document a screen or portal call works on.
    /// </summary>
    public enum eIslemBelgeSenaryoTipi
    {
        EFATURA,
        EARSIV,
        EIRSALIYE
    }
}
