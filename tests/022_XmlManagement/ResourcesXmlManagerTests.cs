/*
 * Writes a translated form to a temporary file with ResourcesXmlManager and reads it back. The
 * test then compares the GUID, the object type, the caption texts in order and an unnamed child's
 * translation. A second test checks that a document with another root element, and a bare Lang
 * fragment, are both refused with XmlException.
 */
using System.IO;
using System.Xml;
using Tordezo.Resources.XmlManagement;
using Xunit;

public class ResourcesXmlManagerTests
{
    [Fact]
    public void WritesAFileThatReadsBackTheSameControlsAndTranslations()
    {
        // The form carries a braced GUID and the Page object type, and both must survive the round
        // trip.
        var form = new TranslatedControl("frmCustomer", null, "{6F1D2A40-1111-4C2B-9A55-0A1B2C3D4E5F}", (int)ObjectType.Page);
        form.SetTranslation("Caption", 1033, "Customer");
        form.SetTranslation("Caption", 1036, "Client");
        // The German caption is deliberately empty.
        form.SetTranslation("Caption", 1031, "");
        form.SetChildControl("cmdSave").SetTranslation("Text", 1036, "Enregistrer");
        string file = Path.GetTempFileName();

        ResourcesXmlManager.CreateXmlFileFromRootsControls(new TranslationControlSet(new[] { form }), 3, file);
        TranslationControlSet read = ResourcesXmlManager.CreateRootsControlsFromXmlDocument(file);

        TranslatedControl readForm = read.Get(0);
        Assert.Equal(1, read.Count());
        Assert.Equal("{6F1D2A40-1111-4C2B-9A55-0A1B2C3D4E5F}", readForm.Guid);
        Assert.Equal(ObjectType.Page, readForm.ObjectType);
        // The empty German text is not written.
        Assert.Equal(new[] { "Customer", "Client" }, Texts(readForm.GetPropertyByName("Caption")));
        TranslatedControl child = readForm.GetChildControl("cmdSave");
        // The child was created with a null GUID and reads back as an empty string.
        Assert.Equal(string.Empty, child.Guid);
        Assert.Equal(1036, child.GetPropertyByName("Text").Translations[0].LCID);
        Assert.Equal("Enregistrer", child.GetPropertyByName("Text").Translations[0].Text);
    }

    [Fact]
    public void RefusesADocumentWhoseRootIsNotDynaLanguageRessources()
    {
        var doc = new XmlDocument();
        doc.LoadXml("<Resources><Entities /></Resources>");
        Assert.Throws<XmlException>(() => ResourcesXmlManager.CreateRootsControlsFromXmlDocument(doc));
        // ExtractTranslations refuses a lone Lang element that has no enclosing root.
        Assert.Throws<XmlException>(() => ResourcesXmlManager.ExtractTranslations("<Lang LCID=\"0409\" Value=\"x\" />"));
    }

    /// <summary>
    /// Copies each translation's Text in stored order, so the array comparison checks order as well
    /// as values.
    /// </summary>
    static string[] Texts(TranslatedProperty property)
    {
        var texts = new string[property.Translations.Count];
        for (int i = 0; i < texts.Length; i++) texts[i] = property.Translations[i].Text;
        return texts;
    }
}
