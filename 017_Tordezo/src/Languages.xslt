<?xml version="1.0" encoding="utf-8"?>
<!-- One project of a language file (034's format) as a .resx: its entries as strings named by their id. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:param name="project" />
  <xsl:output method="xml" indent="yes" encoding="utf-8" />
  <xsl:template match="/">
    <root>
      <resheader name="resmimetype"><value>text/microsoft-resx</value></resheader>
      <resheader name="version"><value>2.0</value></resheader>
      <resheader name="reader"><value>System.Resources.ResXResourceReader, System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089</value></resheader>
      <resheader name="writer"><value>System.Resources.ResXResourceWriter, System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089</value></resheader>
      <xsl:for-each select="/language/project[@name = $project]/entry">
        <data name="{@id}" xml:space="preserve"><value><xsl:value-of select="." /></value></data>
      </xsl:for-each>
    </root>
  </xsl:template>
</xsl:stylesheet>
