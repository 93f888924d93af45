namespace Tordezo.Extensibility.Packages
{
  public static class DataObjOutlooksHelper
  {
    /// <summary>
    /// Gets the XML data of a data object outlook
    /// </summary>
    public static byte[] GetDataObjOutlookData(ValraTro.CDataObjOutlook dataObjOutlook)
    {
      byte[] result = null;

      string data = dataObjOutlook.LoadActionsAndSaveToXML();

      if (data.Length > 0)
        result = Utils.GetDataFromString(data);

      return result;
    }

    /// <summary>
    /// Gets a data object outlook from its data
    /// </summary>
    public static ValraTro.CDataObjOutlook GetDataObjOutlookFromData(byte[] data)
    {
      string value = Utils.GetStringFromData(data, false);
      ValraTro.CDataObjOutlook dataObjOutlook = new ValraTro.CDataObjOutlookClass();
      dataObjOutlook.LoadFromXML(value);
      return dataObjOutlook;
    }

    /// <summary>
    /// Gets a data object outlook from XML content, or null if the content cannot be loaded
    /// </summary>
    public static ValraTro.CDataObjOutlook GetDataObjOutlookFromContent(ref byte[] data, string content)
    {
      ValraTro.CDataObjOutlook dataObjOutlook = new ValraTro.CDataObjOutlookClass();

      if (dataObjOutlook.LoadFromXML(content) == true)
      {
        data = Utils.GetDataFromString(content);
        return dataObjOutlook;
      }

      return null;
    }
  }
}
