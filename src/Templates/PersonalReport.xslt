<?xml version="1.0" encoding="utf-8"?>
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="us-ascii" />
  <xsl:template match="/Report">
    <html>
      <body>
        <h3><xsl:value-of select="Profile/FirstName" /><xsl:text> </xsl:text><xsl:value-of select="Profile/LastName" /></h3>
        <p><img src="../Graphics/Web/zodiac/{Profile/ZodiacSign}.gif" alt="" />
          Born <xsl:value-of select="Profile/BirthDate" />, <xsl:value-of select="Profile/Age" /> days old, <xsl:value-of select="Profile/Gender" />, <xsl:value-of select="Profile/ZodiacSign" />.</p>
        <p>From <xsl:value-of select="Data/StartDate" /> to <xsl:value-of select="Data/EndDate" />.</p>
        <xsl:for-each select="Data/DateUnit">
          <h4><xsl:value-of select="Date" /></h4>
          <p><xsl:value-of select="Text" /></p>
          <table border="1" cellpadding="3">
            <xsl:for-each select="CycleGroup">
              <tr><th colspan="4"><xsl:value-of select="@Name" /></th></tr>
              <xsl:for-each select="Cycle">
                <tr><td><xsl:value-of select="Name" /></td><td><xsl:value-of select="Value" />%</td><td><xsl:value-of select="Trend" /></td><td><xsl:value-of select="Text" /></td></tr>
              </xsl:for-each>
              <tr><td colspan="4"><xsl:value-of select="Average/Text" /></td></tr>
            </xsl:for-each>
          </table>
          <p><xsl:value-of select="Average/Text" /></p>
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
