' Declares the public class TimeOutMessage, which holds no members.
Option Explicit On
Option Strict On


Public Class TimeOutMessage

End Class
