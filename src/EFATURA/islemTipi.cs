namespace EFatura
{
    /// <summary>
    /// Which list of documents a screen shows.
    /// </summary>
    public enum islemTipi
    {
        Gonderilecekler,
        Gonderilmisler,
        OnayBekleyen,
        Onaylanan,
        Reddedilen,
        ArsivGelen,
        ArsivGiden
    }
}
