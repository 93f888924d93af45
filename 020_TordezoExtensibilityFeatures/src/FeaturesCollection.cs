/*
 * Features is a list of Feature objects that it loads from and writes to XML child elements named
 * "Feature". Loading keeps only the features visible in the current edition and records the IDs of
 * the hidden ones. It then sets every dependency's Features to this list. TrimHiddenFeatures later
 * uses those recorded IDs to drop dependencies on hidden features.
 */
using System.Collections.Generic;
using System.Runtime.InteropServices;
using LormeVio;
using MSXML2;

namespace Tordezo.Extensibility.Features
{
  [ComVisible(false)]
  public class Features : List<Feature>, IXMLSerializable
  {
    #region Private members

    /// <summary>
    /// IDs of features skipped during deserialization because they are not visible in the current
    /// edition; TrimHiddenFeatures reads it.
    /// </summary>
    private List<string> _hiddenFeaturesKey = new List<string>();

    #endregion Private Methods

    #region IXMLSerializable Members

    /// <summary>
    /// Empties the list, then reads each child element; children with any other node name are
    /// ignored.
    /// </summary>
    void _IXMLSerializable.XMLDeserialize(ref IXMLDOMElement Element)
    {
      Clear();
      Feature feature;
      IXMLDOMElement rootElm;
      foreach (IXMLDOMElement item in Element.childNodes)
      {
        rootElm = item;

        switch (item.nodeName)
        {
          case "Feature":
            feature = new Feature();
            ((IXMLSerializable) (feature)).XMLDeserialize(ref rootElm);
            // A hidden feature is not added, but its ID is kept so dependencies on it can be
            // trimmed later.
            if (feature.IsVisibleInCurrentEdition)
              Add(feature);
            else
              _hiddenFeaturesKey.Add(feature.ID);
            break;
          default:
            break;
        }
      }
      // take care to call this method after deserializing so that 
      // features and dependencies are properly linked
      SetDependenciesFeatures();
    }

    /// <summary>
    /// Appends one new "Feature" element per item to Element and returns that same Element.
    /// </summary>
    IXMLDOMElement _IXMLSerializable.XMLSerialize(ref IXMLDOMElement Element)
    {
      IXMLDOMElement elm;
      foreach (IXMLSerializable item in this)
      {
        elm = Element.ownerDocument.createElement("Feature");
        Element.appendChild(((IXMLSerializable) (item)).XMLSerialize(ref elm));
      }
      return Element;
    }

    #endregion IXMLSerializable Members

    #region Public methods

    /// <summary>
    /// True as soon as any feature reports at least one missing dependency; an empty list gives
    /// false.
    /// </summary>
    public bool HasMissingDependencies
    {
      get
      {
        foreach (Feature feature in this)
          if (feature.MissingDependencies.Count > 0)
            return true;
        return false;
      }
    }

    /// <summary>
    /// Gives every dependency of every feature this list as its Features, so it is called after the
    /// list is filled.
    /// </summary>
    public void SetDependenciesFeatures()
    {
      foreach (Feature feature in this)
      {
        foreach (Dependency dependency in feature.Dependencies)
          dependency.Features = this;
      }
    }

    /// <summary>
    /// For example, if A is visible, B is hidden and A depends on B, A's dependency on B is removed
    /// here.
    /// </summary>
    public void TrimHiddenFeatures()
    {
      if (_hiddenFeaturesKey.Count > 0)
      {
        foreach (Feature feature in this)
          feature.Dependencies.RemoveAll(IsHiddenDepency);
      }
    }

    private bool IsHiddenDepency(Dependency dependency)
    {
      return _hiddenFeaturesKey.Contains(dependency.ID);
    }

    #endregion Public methods
  }
}
