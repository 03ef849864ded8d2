<!-- Stand-in for a page of the program's web site, served by the web service stand-in. -->
<html><body><p>Report Organizer 1.1.0.0 is available.</p></body></html>
