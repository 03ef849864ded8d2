<!-- Stand-in for a page of the program's web site, served by the web service stand-in. -->
<html><body><p>Your version of Report Organizer is up to date.</p></body></html>
