' Names query types with fixed integer codes that are explicit and not sequential.
Option Explicit On

Public Enum QueryTypeEnum
    ACTION = 38
    APPEAL = 7
    CONSTITUENT = 18
    FUND = 6
    GIFT = 20
    INDIVIDUAL = 35
    JOB = 24
    MEMBERSHIP = 34
    ORGANIZATION = 36
    PARTICIPANT = 33
    RELATIONSHIP = 40
End Enum
