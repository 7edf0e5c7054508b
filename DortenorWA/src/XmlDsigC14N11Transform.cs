/*
 * Derives from the standard canonical XML transform, and both overrides simply hand input and
 * output to the base implementation.
 */
using System.Security.Cryptography.Xml;

public class XmlDsigC14N11Transform : XmlDsigC14NTransform
{
    public override void LoadInput(object obj)
    {
        base.LoadInput(obj);
    }


    public override object GetOutput()
    {
        return base.GetOutput();
    }
}
