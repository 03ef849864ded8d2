<html><body><p>Report Organizer 1.1.0.0 is available.</p></body></html>
