<?xml version="1.0" encoding="UTF-8"?>
<!-- The view of a card that ExportXMLFile writes as <PDF number>.xml beside this file: the card's
     fields and its line table on one page. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:template match="/pdfcard">
    <html>
      <head><title>PDF Number <xsl:value-of select="pdf_data/pdf_number"/></title></head>
      <body>
        <table border="1">
          <xsl:for-each select="pdf_data/*">
            <tr><th align="left"><xsl:value-of select="name()"/></th><td><xsl:value-of select="."/></td></tr>
          </xsl:for-each>
          <tr><th align="left">wave_length</th><td><xsl:value-of select="graphs/wave_length"/></td></tr>
        </table>
        <p/>
        <table border="1">
          <tr><th>d</th><th>2&#952;</th><th>I</th><th>h</th><th>k</th><th>l</th></tr>
          <xsl:for-each select="graphs/intensity">
            <tr><xsl:for-each select="*"><td><xsl:value-of select="."/></td></xsl:for-each></tr>
          </xsl:for-each>
        </table>
      </body>
    </html>
  </xsl:template>
</xsl:stylesheet>
