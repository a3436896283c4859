<?xml version="1.0" encoding="utf-8"?>
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="us-ascii" />
  <xsl:template match="/Report">
    <html>
      <body>
        <h3><xsl:value-of select="Profile/FirstName" /><xsl:text> </xsl:text><xsl:value-of select="Profile/LastName" /></h3>
        <p>Born <xsl:value-of select="Profile/BirthDate" />, <xsl:value-of select="Profile/Age" /> days old, <xsl:value-of select="Profile/Gender" />, <xsl:value-of select="Profile/ZodiacSign" />.</p>
        <p>From <xsl:value-of select="Data/StartDate" /> to <xsl:value-of select="Data/EndDate" />.</p>
        <xsl:for-each select="Data/DateUnit">
          <h4><xsl:value-of select="Date" /></h4>
          <p><xsl:value-of select="Text" /></p>
          <xsl:for-each select="CycleGroup">
            <p><b><xsl:value-of select="@Name" />: </b>
              <xsl:for-each select="Cycle">
                <xsl:value-of select="Name" /><xsl:text> </xsl:text><xsl:value-of select="Value" />% (<xsl:value-of select="Trend" />)<xsl:if test="position() != last()">, </xsl:if>
              </xsl:for-each>
            </p>
          </xsl:for-each>
          <xsl:if test="Activity">
            <p><b>Activities: </b>
              <xsl:for-each select="Activity"><xsl:value-of select="." /><xsl:if test="position() != last()">, </xsl:if></xsl:for-each>
            </p>
          </xsl:if>
        </xsl:for-each>
      </body>
    </html>
  </xsl:template>
</xsl:stylesheet>
