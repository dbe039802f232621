<?xml version="1.0" encoding="utf-8"?>
<!-- RTF report of a computer's history file (comp_NAME.xml): each table's name, then its rows.
     Written in windows-1252, the code page its header names; \ { } in the text are escaped. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="text" encoding="windows-1252"/>
  <xsl:key name="table" match="/*/*" use="name()"/>
  <xsl:template match="/">
    <xsl:text>{\rtf1\ansi\ansicpg1252\deff0{\fonttbl{\f0 Arial;}}\fs20&#10;</xsl:text>
    <xsl:for-each select="/*/*[generate-id() = generate-id(key('table', name())[1])]">
      <xsl:text>\par\b </xsl:text><xsl:call-template name="title"/><xsl:text>\b0\par&#10;</xsl:text>
      <xsl:for-each select="key('table', name())">
        <xsl:for-each select="*[name() != 'icon']">
          <xsl:call-template name="text"><xsl:with-param name="text" select="."/></xsl:call-template><xsl:text>\tab </xsl:text>
        </xsl:for-each>
        <xsl:text>\par&#10;</xsl:text>
      </xsl:for-each>
    </xsl:for-each>
    <xsl:text>}</xsl:text>
  </xsl:template>
  <!-- The table's name with its spaces: the history file stores them as _x0020_. -->
  <xsl:template name="title">
    <xsl:param name="name" select="name()"/>
    <xsl:choose>
      <xsl:when test="contains($name, '_x0020_')">
        <xsl:value-of select="concat(substring-before($name, '_x0020_'), ' ')"/>
        <xsl:call-template name="title"><xsl:with-param name="name" select="substring-after($name, '_x0020_')"/></xsl:call-template>
      </xsl:when>
      <xsl:otherwise><xsl:value-of select="$name"/></xsl:otherwise>
    </xsl:choose>
  </xsl:template>
  <xsl:template name="text">
    <xsl:param name="text"/>
    <xsl:if test="$text">
      <xsl:if test="contains('\{}', substring($text, 1, 1))">\</xsl:if>
      <xsl:value-of select="substring($text, 1, 1)"/>
      <xsl:call-template name="text"><xsl:with-param name="text" select="substring($text, 2)"/></xsl:call-template>
    </xsl:if>
  </xsl:template>
</xsl:stylesheet>
