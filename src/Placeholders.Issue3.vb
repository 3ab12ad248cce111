' Placeholders so that Ribbon1.7 - 1.11 build before the other issues' code is merged.
' The integrator deletes this file when the real forms and methods arrive.


