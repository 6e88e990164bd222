Namespace Global.AdvertisementLib
''' <summary>
''' Base of the schedule's media items (MTBDImage). It adds nothing of its own.
''' </summary>
Public Class Asset
End Class

''' <summary>
''' The file an Advertisement shows. Nothing reads any member of it.
''' </summary>
Public Class AWSAssetFile
End Class
End Namespace
