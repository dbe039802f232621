<?xml version="1.0" encoding="utf-8"?>
<!-- RTF report of a computer's history file (comp_NAME.xml): each table's name, then its rows. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="text" encoding="utf-8"/>
  <xsl:key name="table" match="/*/*" use="name()"/>
  <xsl:template match="/">
    <xsl:text>{\rtf1\ansi\deff0{\fonttbl{\f0 Arial;}}\fs20&#10;</xsl:text>
    <xsl:for-each select="/*/*[generate-id() = generate-id(key('table', name())[1])]">
      <xsl:text>\par\b </xsl:text><xsl:value-of select="name()"/><xsl:text>\b0\par&#10;</xsl:text>
      <xsl:for-each select="key('table', name())">
        <xsl:for-each select="*[name() != 'icon']"><xsl:value-of select="."/><xsl:text>\tab </xsl:text></xsl:for-each>
        <xsl:text>\par&#10;</xsl:text>
      </xsl:for-each>
    </xsl:for-each>
    <xsl:text>}</xsl:text>
  </xsl:template>
</xsl:stylesheet>
