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
          <h2><xsl:value-of select="name()"/></h2>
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
</xsl:stylesheet>
