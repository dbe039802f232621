<?xml version="1.0" encoding="utf-8"?>
<!-- HTML report of a computer's history file (comp_NAME.xml): one table for each of its tables. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="utf-8" indent="yes"/>
  <xsl:key name="table" match="/*/*" use="name()"/>
  <xsl:template match="/">
    <html>
      <head><title>Prirator Control</title></head>
      <body>
        <xsl:for-each select="/*/*[generate-id() = generate-id(key('table', name())[1])]">
          <h2><xsl:call-template name="title"/></h2>
          <table border="1">
            <xsl:for-each select="key('table', name())">
              <tr>
                <xsl:for-each select="*[name() != 'icon']"><td><xsl:value-of select="."/></td></xsl:for-each>
              </tr>
            </xsl:for-each>
          </table>
        </xsl:for-each>
      </body>
    </html>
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
</xsl:stylesheet>
