<html><body><p>Your version of Report Organizer is up to date.</p></body></html>
