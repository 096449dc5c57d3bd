namespace GALRITIX;

/// <summary>
/// The one GALRITIX_Protocol that the whole program shares.
/// </summary>
public static class StaticGalritixProtocol {
    public static GALRITIX_Protocol Instance { get; } = new GALRITIX_Protocol();
}
